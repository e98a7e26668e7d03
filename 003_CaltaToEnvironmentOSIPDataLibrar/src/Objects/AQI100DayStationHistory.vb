' Pairs a station and a status label with an integer count of that status.
Namespace Objects
Public Class AQI100DayStationHistory

    Public Property Station As String
    Public Property Status As String
    Public Property StatusCount As Int32

End Class
End Namespace
