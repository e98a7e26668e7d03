' Filter options for exceedance views: the available collection periods, stations and string-keyed
' pollutants. The selected stations, pollutants and periods start as empty lists rather than
' Nothing.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive

Namespace Models.ProviderObjects
Public Class ExceedancesPollutantsStationsFilter
    Public Property CollectionPeriods As List(Of CollectionPeriod)

    Public Property Stations As List(Of Station)

    Public Property Pollutants As Dictionary(Of String, String)

    Public Property SelectedStations As New List(Of Integer)

    Public Property SelectedPollutants As New List(Of String)
    Public Property SelectedPeriods As New List(Of String)
End Class
End Namespace
