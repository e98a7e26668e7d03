' Describes a project by name, operator and id, with value equality and a matching hash over those
' three fields; ProjectIdentifier takes no part in either.
Namespace Objects
Public Class ConsolidatedProject

    Public Property Name As String
    Public Property [Operator] As String
    Public Property Id As Int32
    Public Property ProjectIdentifier As Integer?

    Public Overrides Function Equals(obj As Object) As Boolean
        ' Check for null values and compare run-time types.
        If obj Is Nothing OrElse Not Me.[GetType]().Equals(obj.GetType()) Then
            Return False
        End If

        Dim p As ConsolidatedProject = CType(obj, ConsolidatedProject)

        ' The shared String.Equals accepts Nothing on either side, so two projects with Nothing
        ' names still compare equal.
        Return (String.Equals(_Name, p.Name)) AndAlso (String.Equals(_Operator, p.Operator)) AndAlso (_Id.Equals(p.Id))
    End Function

    Public Overrides Function GetHashCode() As Int32
        ' A Nothing string contributes 0; XOR makes swapped name and operator hash alike, which
        ' Equals still tells apart.
        Return (If(_Name Is Nothing, 0, _Name.GetHashCode())) Xor (If(_Operator Is Nothing, 0, _Operator.GetHashCode())) Xor (_Id.GetHashCode())
    End Function

End Class
End Namespace
