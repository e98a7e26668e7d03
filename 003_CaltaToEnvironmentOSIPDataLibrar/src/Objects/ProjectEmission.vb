' Holds one project's yearly emissions as six per-gas values plus a Total, all nullable Decimals
' set by the caller.
Namespace Objects
    Public Class ProjectEmission
        Public Property Year() As Integer
        Public Property ProjectName() As String
        Public Property CompanyName() As String
        Public Property CarbonDioxide() As Nullable(Of Decimal)
        Public Property Methane() As Nullable(Of Decimal)
        Public Property NitrousOxide() As Nullable(Of Decimal)
        Public Property Hydrofluorocarbons() As Nullable(Of Decimal)
        Public Property Perfluorocarbons() As Nullable(Of Decimal)
        Public Property SulfurHexafluoride() As Nullable(Of Decimal)
        ''' <summary>
        ''' Total is stored rather than computed, so nothing here keeps it equal to the sum of the
        ''' six gas values.
        ''' </summary>
        Public Property Total() As Nullable(Of Decimal)
    End Class
End Namespace
