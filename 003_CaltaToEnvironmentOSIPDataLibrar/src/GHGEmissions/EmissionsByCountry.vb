' Groups per-country emission figures under one source, year and unit, shared by every entry.
Namespace GHGEmissions

    Public Class EmissionsByCountry

        Public Property Source As String
        Public Property Year As Integer
        Public Property Unit As String
        Public Property CountryEmissions As List(Of CountryEmission)

    End Class

End Namespace
