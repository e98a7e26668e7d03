' Holds one numeric reading for a named station at a given date and time.
Namespace Objects
Public Class AQIStationHistoryMeasurement

    Public Property StationName As String
    Public Property ReadingDateTime As DateTime
    Public Property Value As Double

End Class
End Namespace
