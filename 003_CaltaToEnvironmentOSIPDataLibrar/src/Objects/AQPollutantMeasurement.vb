' Holds one station reading of a parameter with its unit, value, time and collection type.
Namespace Objects
Public Class AQPollutantMeasurement

    Public Property Station As String
    Public Property Parameter As String
    Public Property ParameterUnit As String
    Public ReadOnly Property ParameterWithUnit As String
        Get
            ' Built on each read; Parameter "NO2" and unit "ppb" give "NO2 (ppb)", and a Nothing
            ' part concatenates as empty.
            Return _Parameter & " (" & _ParameterUnit & ")"
        End Get
    End Property
    Public Property Value As Double
    Public Property ReadingDateTime As DateTime
    Public Property CollectionType As String

End Class
End Namespace
