' Builds page-navigation data from a current page, a total item count and a page size. The
' constructor stores those values and numbers every page from 1 to the page count, and the range
' properties and the pager list read that stored state. The pager list turns the page numbers into
' PagerItem entries flagged as selected, plain or separator, and shortens long runs of pages to a
' few numbers around the first, last and current pages.
Imports System.Linq
Imports System.Web

Namespace Models

    ''' <summary>
    ''' One pager entry: a page number, whether it is the current page, and whether it marks a gap
    ''' between runs of numbers.
    ''' </summary>
    Public Class PagerItem
        Public Sub New(pageNumber As Integer, selected As Boolean, Optional seperator As Boolean = False)
            _PageNumber = pageNumber
            _Selected = selected
            _Seperator = seperator
        End Sub
        Public Property PageNumber As Integer
        Public Property Selected As Boolean
        Public Property Seperator As Boolean
    End Class

    Public Class PagerModel

        ''' <summary>
        ''' _ItemCount and _PageSize are assigned before the loop because PageCount reads both;
        ''' _PageList is filled only here, and zero items leaves it empty.
        ''' </summary>
        Sub New(page As Integer, itemCount As Integer, pageSize As Integer)
            _Page = page
            _ItemCount = itemCount
            _PageSize = pageSize
            _PageList = New List(Of Integer)
            For i As Integer = 1 To PageCount
                _PageList.Add(i)
            Next
        End Sub
        Public Property Page As Integer
        Public Property ItemCount As Integer
        ReadOnly Property PageStart As Integer
            Get
                ' 1-based index of the first item on the page, e.g. page 3 with size 5 gives 11.
                PageStart = ((_Page - 1) * _PageSize) + 1
            End Get
        End Property
        ReadOnly Property PageEnd As Integer
            Get
                If _PageList.Count > 0 Then
                    ' The last page ends at the item count and other pages end at a full page,
                    ' e.g. 23 items of size 5: page 5 ends at 23, page 2 at 10.
                    PageEnd = IIf(_Page = _PageList.Last, _ItemCount, _Page * _PageSize)
                Else
                    PageEnd = 0
                End If
            End Get
        End Property
        ReadOnly Property PageCount As Integer
            Get
                ' The division is floating point, so a partial page rounds up: 23 / 5 = 4.6 gives
                ' 5.
                PageCount = Math.Ceiling(_ItemCount / _PageSize)
            End Get
        End Property

        ReadOnly Property SevenItemPagerList As List(Of PagerItem)
            Get
                Dim Result As New List(Of PagerItem)
                ' Seven pages or fewer are all listed; beyond that, each layout below produces
                ' eight or nine entries.
                If Not PageCount > 7 Then


                    For i As Integer = 1 To PageCount
                        Dim selected As Boolean = IIf(i = _Page, True, False)
                        Result.Add(New PagerItem(i, selected))
                    Next
                Else
                    Dim first As List(Of Integer) = _PageList.Take(2).ToList()
                    ' The two highest page numbers in ascending order, e.g. 9 and 10 for ten
                    ' pages.
                    Dim last As List(Of Integer) = _PageList.OrderByDescending(Function(i) i).Take(2).OrderBy(Function(x) x).ToList()

                    ' On page 1 or 2 of ten this gives 1 to 6, a separator numbered 7, then 10.
                    If first.Contains(_Page) Then
                        For i As Integer = 1 To 6
                            Dim selected As Boolean = IIf(i = _Page, True, False)
                            Result.Add(New PagerItem(i, selected))
                        Next
                        Result.Add(New PagerItem(7, False, True))
                        Result.Add(New PagerItem(_PageList.Last, False))
                    ElseIf last.Contains(_Page) Then
                        ' On page 9 or 10 of ten this gives 1, a separator numbered 2, then 5 to
                        ' 10.
                        Result.Add(New PagerItem(_PageList.First, False))
                        Result.Add(New PagerItem(2, False, True))
                        For i As Integer = last.Last - 5 To last.Last
                            Dim selected As Boolean = IIf(i = _Page, True, False)
                            Result.Add(New PagerItem(i, selected))
                        Next
                    Else
                        ' Page 3 or 4 of ten gives 1 to 5, a separator numbered 6, then 9 and 10.
                        If first.Last + 1 = _Page Or first.Last + 2 = _Page Then
                            For i As Integer = 1 To 5
                                Dim selected As Boolean = IIf(i = _Page, True, False)
                                Result.Add(New PagerItem(i, selected))
                            Next
                            Result.Add(New PagerItem(6, False, True))
                            For Each p In last
                                Result.Add(New PagerItem(p, False))
                            Next
                        ElseIf last.First - 1 = _Page Or last.First - 2 = _Page Then
                            ' Page 7 or 8 of ten gives 1, 2, a separator numbered 3, then 6 to 10.
                            For Each p In first
                                Result.Add(New PagerItem(p, False))
                            Next
                            Result.Add(New PagerItem(3, False, True))
                            For i As Integer = last.First - 3 To last.Last
                                Dim selected As Boolean = IIf(i = _Page, True, False)
                                Result.Add(New PagerItem(i, selected))
                            Next
                        Else
                            ' Any other page, e.g. 5 of ten, gives 1, 2, separator 3, then 4, 5,
                            ' 6, separator 8, then 9 and 10.
                            For Each p In first
                                Result.Add(New PagerItem(p, False))
                            Next
                            Result.Add(New PagerItem(3, False, True))
                            Result.Add(New PagerItem(_Page - 1, False))
                            Result.Add(New PagerItem(_Page, True))
                            Result.Add(New PagerItem(_Page + 1, False))
                            Result.Add(New PagerItem(last.First - 1, False, True))
                            For Each p In last
                                Result.Add(New PagerItem(p, False))
                            Next
                        End If


                    End If
                End If
                Return Result
            End Get
        End Property


        Private _PageSize As Integer
        Private _PageList As List(Of Integer)
    End Class

End Namespace
