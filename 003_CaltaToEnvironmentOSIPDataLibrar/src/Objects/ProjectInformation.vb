' Holds one project's summary figures as plain properties: production, water and emission totals
' with per-barrel ratios, counts, descriptors and a map position.
Namespace Objects
    Public Class ProjectInformation
        Public Property ID() As Integer
        Public Property Name() As String
        Public Property [Operator]() As String
        Public Property Status() As String
        Public Property Type() As String
        Public Property TotalProduction() As Double
        Public Property ElectrityProduced() As Double
        Public Property WaterAllocated() As Double
        Public Property TotalWaterUsed() As Double
        ''' <summary>
        ''' The per-barrel ratios are stored as given, and this class does not derive them from the
        ''' totals and TotalProduction.
        ''' </summary>
        Public Property WaterUsedPerBarrel() As Double
        Public Property TotalGHGEmissions() As Double
        Public Property EmissionsPerBarrel() As Double
        Public Property NumberEPOs() As Integer
        Public Property AdvancedTechnologies() As String
        ''' <summary>
        ''' Coordinates use Decimal while the other measures use Double.
        ''' </summary>
        Public Property Latitude() As Decimal
        Public Property Longitude() As Decimal
        Public Property Includes() As String
    End Class
End Namespace
