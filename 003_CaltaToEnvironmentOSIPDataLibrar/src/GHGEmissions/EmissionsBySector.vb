' Groups sector emission values under one source, year and unit shared by every value.
Namespace GHGEmissions

    Public Class EmissionsBySector

        Public Property Source As String
        Public Property Year As Integer
        Public Property Unit As String
        Public Property SectorValues As List(Of SectorEmission)

    End Class

End Namespace
