' Holds one country's name and its emissions figure as a decimal.
Namespace GHGEmissions

    Public Class CountryEmission
        Public Property Country As String
        Public Property Emissions As Decimal
    End Class

End Namespace
