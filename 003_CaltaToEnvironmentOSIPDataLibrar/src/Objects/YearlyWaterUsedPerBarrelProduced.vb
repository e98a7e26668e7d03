' Pairs a year with its ratio of water used per barrel produced.
Namespace Objects
    Public Class YearlyWaterUsedPerBarrelProduced
        Public Property Year() As Int32
        Public Property WaterUsedPerBarrelProduced() As Decimal
    End Class
End Namespace
