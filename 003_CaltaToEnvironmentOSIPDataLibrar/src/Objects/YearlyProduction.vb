' Pairs a year with a nullable production value, Nothing when absent.
Namespace Objects
    Public Class YearlyProduction
        Public Property ProductionValue() As Nullable(Of Decimal)
        Public Property Year() As Int32
    End Class
End Namespace
