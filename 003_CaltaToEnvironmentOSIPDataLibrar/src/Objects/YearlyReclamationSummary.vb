' Holds one report year's reclamation breakdown: footprint areas, disturbance stages, permanent
' and temporary reclamation, and certified area, each nullable.
Namespace Objects

    Public Class YearlyReclamationSummary
        Public Property ReportYear() As Integer
        Public Property EPEAFootprint() As Nullable(Of Decimal)
        Public Property MineFootprint() As Nullable(Of Decimal)
        Public Property PlantFootprint() As Nullable(Of Decimal)
        ''' <summary>
        ''' TotalFootprint is stored as given, and the class does not add the EPEA, mine and plant
        ''' footprints itself.
        ''' </summary>
        Public Property TotalFootprint() As Nullable(Of Decimal)
        Public Property DisturbedMinePlant() As Nullable(Of Decimal)
        Public Property Cleared() As Nullable(Of Decimal)
        Public Property ReadyForReclamation() As Nullable(Of Decimal)
        Public Property SoilsPlaced() As Nullable(Of Decimal)
        Public Property PermanentRecTerrestrial() As Nullable(Of Decimal)
        Public Property PermanentRecWetlandsAquatics() As Nullable(Of Decimal)
        Public Property TemporaryRecTerrestrial() As Nullable(Of Decimal)
        Public Property Certified() As Nullable(Of Decimal)
    End Class
End Namespace
