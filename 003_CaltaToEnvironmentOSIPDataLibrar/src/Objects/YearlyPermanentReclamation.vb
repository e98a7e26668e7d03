' Holds one year's permanent reclamation total and age as non-nullable values.
Namespace Objects
    Public Class YearlyPermanentReclamation
        Public Property Year() As Integer
        Public Property Age() As Integer
        Public Property PermanentReclamation() As Decimal
    End Class
End Namespace
