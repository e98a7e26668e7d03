' Holds one report year's disturbed, reclaimed and certified areas and derives two figures from
' them, each returning Nothing when its inputs are missing.
Namespace Objects
    Public Class YearlyHistoricalReclamationSummary
        Public Property ReportYear() As Integer
        Public Property Disturbed() As Nullable(Of Decimal)
        Public Property Reclaimed() As Nullable(Of Decimal)
        Public Property Certified() As Nullable(Of Decimal)

        Public ReadOnly Property PercentReclaimed() As Nullable(Of Decimal)
            Get
                Dim result As Nullable(Of Decimal)
                ' The zero check avoids a division error, and a missing Reclaimed makes the lifted
                ' arithmetic yield Nothing; for example, 25 reclaimed of 200 disturbed gives 12.5.
                If Me.Disturbed.HasValue AndAlso Me.Disturbed.Value <> 0 Then result = Me.Reclaimed / Me.Disturbed * 100
                Return result
            End Get
        End Property

        Public ReadOnly Property Active() As Nullable(Of Decimal)
            Get
                Dim result As Nullable(Of Decimal)
                ' Both values must be present, or the result stays Nothing; for example, 200
                ' disturbed less 25 reclaimed gives 175.
                If Me.Disturbed.HasValue And Me.Reclaimed.HasValue Then result = Me.Disturbed - Me.Reclaimed
                Return result
            End Get
        End Property
    End Class
End Namespace
