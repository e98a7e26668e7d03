''' <summary>
''' Groups a list of ChemicalMeasurement items with a timestamp. Both constructors create an empty
''' list, so callers can add items straight away. The parameterless constructor leaves DateTimeStamp
''' at DateTime's default value.
''' </summary>
Public Class ChemicalMeasurementModel
    Public ChemicalMeasurements As List(Of ChemicalMeasurement)
    Private _dateTimeStamp As DateTime
    Public Property DateTimeStamp() As DateTime
        Get
            Return _dateTimeStamp
        End Get
        Set(ByVal value As DateTime)
            _dateTimeStamp = value
        End Set
    End Property
    Public Sub New()
        ChemicalMeasurements = New List(Of ChemicalMeasurement)
    End Sub

    Public Sub New(ByVal dateTimeStamp As DateTime)
        Me._dateTimeStamp = dateTimeStamp
        ChemicalMeasurements = New List(Of ChemicalMeasurement)
    End Sub
End Class
