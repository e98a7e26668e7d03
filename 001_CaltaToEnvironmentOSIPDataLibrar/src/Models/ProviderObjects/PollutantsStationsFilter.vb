' Lists the stations and pollutant parameters available for selection. The selected station
' numbers and pollutant strings start as empty lists.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive

Namespace Models.ProviderObjects
Public Class PollutantsStationsFilter
    Public Property Stations As List(Of Station)

    Public Property Pollutants As List(Of Data.AQArchive.Parameter)

    Public Property SelectedStations As New List(Of Integer)

    Public Property SelectedPollutants As New List(Of String)
End Class
End Namespace
