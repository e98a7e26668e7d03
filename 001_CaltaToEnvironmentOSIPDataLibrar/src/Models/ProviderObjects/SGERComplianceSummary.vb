' Holds yearly per-project summaries with a project name and id, along with the projects that
' report in common with it.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
Public Class SGERComplianceSummary
    Public Property Summaries As List(Of YearlySummaryByProject)

    Public Property CommonReportingProjects As List(Of Project)


    Public Property ProjectName As String

    Public Property ProjectId As String
End Class
End Namespace
