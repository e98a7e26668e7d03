' Holds a nullable Count together with the Pollutant, Station and Period strings it describes.
Namespace Objects
Public Class AQExceedanceCount

    Public Property Count As System.Int32?
    Public Property Pollutant As String
    Public Property Station As String
    Public Property Period As String

End Class
End Namespace
