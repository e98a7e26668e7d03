' Holds one project's yearly greenhouse gas emission values with the project's name and id.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace Models.ProviderObjects
Public Class GHGEmissionHistorySummary

    Public Property ProjectName As String
    Public Property YearlyValues As List(Of GHGEmissionHistory)
    Public Property ProjectId As String
End Class
End Namespace
