Imports System.Web.Mvc
Namespace lightboxcontrollers
Public Class ClimateChangeLBController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' Builds a compliance history graph (barchart) in Lb format  <br />
    ''' GET: /ClimateChangeLB/GetComplianceHistoryGraph?cssPage=
    ''' </summary>
    Function GetComplianceHistoryGraph(ByVal cssPage As String, ByVal projectId As String) As ActionResult

        Dim ROOT As String = System.Web.Configuration.WebConfigurationManager.AppSettings("DataLibraryRoot").ToString
        ViewData("cssPage") = cssPage
        ViewData("graphURL") = ROOT & "DataSet/ChartByNumber?Number=C30&Width=705&Height=365&ProjectId=" & projectId

        Return View()

    End Function

    ''' <summary>
    ''' Builds a GHG graph (total stackedbar barchart + avg line) in Lb format <br />
    ''' GET: /ClimateChangeLB/GetGHGGraph?cssPage=
    ''' </summary>
    Function GetGHGGraph(ByVal cssPage As String, ByVal isCogen As String, ByVal projectId As String) As ActionResult

        Dim ROOT As String = System.Web.Configuration.WebConfigurationManager.AppSettings("DataLibraryRoot").ToString
        ViewData("cssPage") = cssPage
        ViewData("isCogen") = isCogen
        ViewData("projectId") = projectId
        ViewData("graphURL") = ROOT & "DataSet/ChartByNumber?Number=C32&Width=705&Height=365&ProjectId=" & projectId

        Return View()

    End Function

    ''' <summary>
    ''' Builds a GHG Intensity graph in Lb format <br />
    ''' GET: /ClimateChangeLB/GetGHGIntensityGraph?cssPage=
    ''' </summary>
    Function GetGHGIntensityGraph(ByVal cssPage As String, ByVal isCogen As String, ByVal projectId As String) As ActionResult

        Dim ROOT As String = System.Web.Configuration.WebConfigurationManager.AppSettings("DataLibraryRoot").ToString
        ViewData("cssPage") = cssPage
        ViewData("isCogen") = isCogen
        ViewData("projectId") = projectId
        ViewData("graphURL") = ROOT & "DataSet/ChartByNumber?Number=C31&Width=705&Height=365&ProjectId=" & projectId

        Return View()

    End Function

End Class
End Namespace
