Namespace Models
<Serializable()> _
Public Class Parameter
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the arguments as given, so Nothing replaces the empty-string defaults.
    ''' </summary>
    Public Sub New(name As String, value As String)
        _Name = name
        _Value = value
    End Sub

    Public Property Name As String = String.Empty
    Public Property Value As String = String.Empty
End Class
End Namespace
