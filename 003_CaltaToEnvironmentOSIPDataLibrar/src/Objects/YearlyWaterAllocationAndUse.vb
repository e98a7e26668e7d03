' Holds a project's water allocation and use for one year, plus a derived figure for the unused
' part of the allocation.
Namespace Objects
    Public Class YearlyWaterAllocationAndUse
        Public Property Year() As Int32
        Public Property Project() As String
        Public Property UseValue() As Decimal
        Public Property AllocatedValue() As Decimal
        Public ReadOnly Property ChartAllocatedValue() As Decimal
            Get
                ' The result is clamped at zero: allocated 100 and used 70 gives 30, while use at
                ' or above allocation gives 0.
                Dim result As Decimal = 0
                If AllocatedValue > UseValue Then
                    result = AllocatedValue - UseValue
                End If
                Return result
            End Get
        End Property
        Public Property [Operator]() As String

    End Class
End Namespace
