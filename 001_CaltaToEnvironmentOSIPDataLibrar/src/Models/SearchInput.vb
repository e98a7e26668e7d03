' Serializable search request that starts on page 1, sorted by Title, with an empty parameter
' list.
Imports System.Collections.Generic

Namespace Models
  <Serializable()>
  Public Class SearchInput
    Public Property Page As Integer = 1
    Public Property Sort As String = "Title"
    Public Property Parameters As New List(Of Parameter)
  End Class
End Namespace
