' Builds an SGERComplianceSummary for a single project: its compliance summaries, its name and its
' id. The project is chosen from a "Project" or "ProjectId" parameter, or defaults to the first
' consolidated project that reports to SGER. GetODataURL offers two links for the same data, and
' Type reports the summary type.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace DataProviders
Public Class SGERComplianceProvider
    Implements IDataProvider

    Public Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim queries As New DataQueries
        Dim sgerProjectComplianceSummary = New SGERComplianceSummary()

        Dim projectParameter As Parameter = parameters.GetParameter("Project")
        Dim projectIdParameter As Parameter = parameters.GetParameter("ProjectId")


        If (projectParameter IsNot Nothing) Then
            ' The parameter value is converted to Integer implicitly, so a non-numeric value fails
            ' here.
            Dim project As Integer = projectParameter.Value
            ' Re-enters GetData with only a "ProjectId" parameter. That call takes the other
            ' branch, so it recurses just once, and any other parameters are dropped.
            Return GetData(New List(Of Parameter) From {New Parameter With {.Name = "ProjectId", .Value = CStr(project)}})
        Else
            Dim projectid As Integer = 0

            If projectIdParameter Is Nothing Then
                Dim consolidatedPrograms = queries.GetConsolidatedProjectsReportingToSGER()
                ' With no id given, the first consolidated project is used; this needs at least
                ' one such project.
                projectid = consolidatedPrograms.First().Id
            Else
                projectid = parameters.GetParameter("ProjectId").Value
                ' Ids -1, 3 and 4 all become 51, so ProjectId 3 loads data for project 51, and the
                ' summary reports 51 as its ProjectId.
                Dim AllProjectId As Integer() = {-1, 3, 4}
                If AllProjectId.Contains(projectid) Then
                    projectid = 51
                End If
            End If
            ' The same resolved id drives the summaries, the name and the reported ProjectId.
            sgerProjectComplianceSummary.Summaries = queries.GetSGERDataByProjectId(projectid)
            sgerProjectComplianceSummary.ProjectName = queries.GetClimateChangeNameByProjectId(projectid)
            sgerProjectComplianceSummary.ProjectId = projectid

        End If

        Return sgerProjectComplianceSummary
    End Function

    Public Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim queries As New DataQueries
        Dim odata As New ODataLinks()

        ' The projects link comes first, followed by the climate change link.
        odata.ODataLink = {queries.GetOSProjectsODataURL(), queries.GetClimateChangeODataURL()}.ToList()
        Return odata
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(SGERComplianceSummary)
        End Get
    End Property

    Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Return True
    End Function
End Class
End Namespace
