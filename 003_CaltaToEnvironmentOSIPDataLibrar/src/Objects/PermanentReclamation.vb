' Holds a project's permanent reclamation amount for one year and age, where the amount may be
' Nothing.
Namespace Objects
    Public Class PermanentReclamation
        Public Property Project() As String
        Public Property Year() As Integer
        Public Property Age() As Integer
        Public Property PermanentReclamation() As Nullable(Of Decimal)
    End Class
End Namespace
