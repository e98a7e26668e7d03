' Serializable grid request with a grid view id (default 0), parameters and a page number
' defaulting to 1.
Namespace Models
<Serializable()> _
Public Class GridInput
    Public Property GridViewID As Integer = 0
    Public Property Parameters As New List(Of Models.Parameter)
    Public Property Page As Integer = 1
End Class
End Namespace
