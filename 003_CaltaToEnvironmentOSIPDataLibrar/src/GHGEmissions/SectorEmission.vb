' Pairs a sector name with its emissions in one year's breakdown.
Namespace GHGEmissions
Public Class SectorEmission

    Public Property Sector As String

    Public Property Emissions As Decimal

End Class
End Namespace
