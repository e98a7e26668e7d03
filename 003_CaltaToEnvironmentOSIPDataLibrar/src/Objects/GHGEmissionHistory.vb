' Carries one year's greenhouse gas figures, each nullable, so a missing figure stays distinct
' from zero.
Namespace Objects
    Public Class GHGEmissionHistory
        Public Property Year() As Int32
        Public Property SGRRTotal() As Nullable(Of Decimal)
        Public Property SGERElectricity() As Nullable(Of Decimal)
        Public Property SGERProduction() As Nullable(Of Decimal)
        Public Property SGERTotal() As Nullable(Of Decimal)
    End Class
End Namespace
