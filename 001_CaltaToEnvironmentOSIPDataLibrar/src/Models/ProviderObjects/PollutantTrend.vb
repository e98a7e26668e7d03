' Holds air quality pollutant measurements for a start and end date, and flags whether they span
' several stations.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace Models.ProviderObjects
Public Class PollutantTrend
    Public Property Measurements As List(Of AQPollutantMeasurement)

    Public Property StartDate As Date

    Public Property EndDate As Date

    Public Property MultipleStations As Boolean

End Class
End Namespace
