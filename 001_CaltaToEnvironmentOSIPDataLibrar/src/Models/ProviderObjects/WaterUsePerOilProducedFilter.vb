' Offers projects to choose from, a grouping string and the selected projects as integers.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
Public Class WaterUsePerOilProducedFilter

    Public Property Projects As List(Of Project)

    Public Property Grouping As String

    Public Property SelectedProjects As List(Of Integer)

End Class
End Namespace
