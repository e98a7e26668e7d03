' Holds one enforcement record as plain settable properties, with a nullable Penalty so a record
' can carry no amount.
Namespace Objects
    Public Class EnforcementAction
        Public Property [Date]() As DateTime
        Public Property Disposition() As String
        Public Property ActRegulation() As String
        Public Property ClassificationType() As String
        Public Property Penalty() As Nullable(Of Decimal)
        Public Property AccountableParty() As String
    End Class
End Namespace
