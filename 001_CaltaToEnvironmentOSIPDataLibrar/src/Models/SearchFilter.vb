' Plain string holder describing one search filter, with no logic or validation.
Namespace Models
  Public Class SearchFilter
    Public Property DisplayName As String
    Public Property Id As String
    Public Property Parameter As String
    Public Property Value As String
    Public Property Label As String
  End Class
End Namespace
