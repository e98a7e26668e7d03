' Pages a Dataset query: it counts all rows, builds a pager from that total, and loads one sorted
' page of datasets.
Imports System.Linq.Dynamic
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Namespace Models
  Public Class SearchGridModel
    ''' <summary>
    ''' Every grid page holds five datasets.
    ''' </summary>
    Const _PageSize = 5
    Public Sub New(query As IQueryable(Of Dataset), Optional page As Integer = 1, Optional sort As String = "Title")
      _Page = page
      _Sort = sort
      ' The count runs on the unpaged query so the pager sees the full total.
      _ItemCount = query.Count()
      _Pager = New PagerModel(_Page, _ItemCount, _PageSize)
      ' The sort text is parsed by Dynamic LINQ; page 3 skips 10 rows and takes 5.
      _Items = query.OrderBy(sort).Skip(_PageSize * (_Page - 1)).Take(_PageSize).ToList()

    End Sub
    Public Property Pager As PagerModel
    Public Property Page As Integer
    Public Property Sort As String
    Public Property Items As List(Of Dataset)
    Public Property ItemCount As Integer

  End Class
End Namespace
