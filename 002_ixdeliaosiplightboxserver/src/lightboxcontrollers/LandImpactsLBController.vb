Imports System.Web.Mvc
Imports System
Namespace lightboxcontrollers
Public Class LandImpactsLBController
    Inherits Controller

    Function GetLandImpactCharts(ByVal cssPage As String) As ActionResult

        ' Joined to relative paths without adding a separator, so the setting must end in "/". For
        ' example, root "<root>/" gives
        ' "<root>/Dataset/GridByNumber?Number=GD8&Unit=2&Width=705&Height=370".
        Dim sDRRoot As String = System.Web.Configuration.WebConfigurationManager.AppSettings("DataLibraryRoot").ToString()

        Dim tableTitle As String
        Dim graphTitle As String
        Dim yearlyTableTitle As String
        Dim yearlyGraphTitle As String
        tableTitle = "Land Impact by Project - A summary of all oil sands mine activities to the end of the reporting year"
        graphTitle = "Land Impact by Project - A summary of all oil sands mine activities to the end of the reporting year"
        yearlyTableTitle = "Land Impact by Year - A total summary of all oil sands mine activities by year"
        yearlyGraphTitle = "Land Impact by Year -  A total summary of all oil sands mine activities by year"

        ' The four URLs differ only in endpoint (grid or chart) and item number. All of them share
        ' Unit=2 and a 705 by 370 size.
        ViewData("projectTable") = sDRRoot & "Dataset/GridByNumber?Number=GD8" & _
                            "&Unit=2&Width=705&Height=370"

        ViewData("projectGraph") = sDRRoot & "Dataset/ChartByNumber?Number=C17" & _
                            "&Unit=2&Width=705&Height=370"

        ViewData("yearTable") = sDRRoot & "Dataset/GridByNumber?Number=GD9" & _
                    "&Unit=2&Width=705&Height=370"

        ViewData("yearGraph") = sDRRoot & "Dataset/ChartByNumber?Number=C18" & _
                    "&Unit=2&Width=705&Height=370"

        ' The view reads these entries by key name, so renaming any key here requires the same
        ' change in the view.
        ViewData("cssPage") = cssPage

        ViewData("projectTableTitle") = tableTitle
        ViewData("projectGraphTitle") = graphTitle

        ViewData("yearTableTitle") = yearlyTableTitle
        ViewData("yearGraphTitle") = yearlyGraphTitle


        Return View()
    End Function

End Class
End Namespace
