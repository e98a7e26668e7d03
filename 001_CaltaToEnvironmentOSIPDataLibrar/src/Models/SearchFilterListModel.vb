' Groups a list of filter items under a grouping name and id prefix. Each item holds a filter
' value, display name, identifier, count and selected flag.
Namespace Models
  Public Class SearchFilterListModel
    Public Sub New(items As List(Of SearchFilterListItem), grouping As String, idPrefix As String)
      _Items = items
      _Grouping = grouping
      _IdPrefix = idPrefix
    End Sub
    Public Property Items As List(Of SearchFilterListItem)
    Public Property Grouping As String
    Public Property IdPrefix As String
  End Class
  Public Class SearchFilterListItem
    Private _DisplayName As String
    Public Property FilterValue As String
    Public Property DisplayName As String
      Set(value As String)
        ' A null or empty name is stored as "<Empty>", so once set the getter never returns blank
        ' text; before any set it returns Nothing.
        If String.IsNullOrEmpty(value) Then
          _DisplayName = "<Empty>"
        Else
          _DisplayName = value
        End If
      End Set
      Get
        Return _DisplayName
      End Get
    End Property
    Public Property Identifier As String
    Public Property Count As Integer
    Public Property Selected As Boolean
  End Class
End Namespace
