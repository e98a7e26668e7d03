' Holds one operator's fresh and brackish water use for a year, each nullable so absence differs
' from zero.
Namespace Objects
    Public Class OperatorWaterUse
        Public Property [Operator]() As String
        Public Property FreshWaterUse() As Nullable(Of Decimal)
        Public Property BrackishWaterUse() As Nullable(Of Decimal)
        Public Property Year() As Integer
    End Class
End Namespace
