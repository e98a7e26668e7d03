' Describes water quality data: WaterQualityValue is one dated reading that may be Nothing, and
' WaterQualityVariable pairs a field name with its display label and unit.
Namespace Objects
    Public Class WaterQualityValue
        Public Property SampleDate() As DateTime
        Public Property Value() As Nullable(Of Decimal)
    End Class

    Public Class WaterQualityVariable
        ''' <summary>
        ''' Each constructor sets every string it is not given to String.Empty, so none of the three
        ''' properties starts as Nothing.
        ''' </summary>
        Sub New()
            Me.DisplayName = String.Empty
            Me.FieldName = String.Empty
            Me.Unit = String.Empty
        End Sub

        Sub New(displayName As String, fieldName As String)
            Me.DisplayName = displayName
            Me.FieldName = fieldName
            Me.Unit = String.Empty
        End Sub

        Sub New(displayName As String, fieldName As String, unit As String)
            Me.DisplayName = displayName
            Me.FieldName = fieldName
            Me.Unit = unit
        End Sub

        Public Property DisplayName() As String
        Public Property FieldName() As String
        Public Property Unit() As String
    End Class
End Namespace
