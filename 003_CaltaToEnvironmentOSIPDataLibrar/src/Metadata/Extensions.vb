' Finds the view filter whose field equals a given name within a filter collection.
Namespace Metadata

    Public Module Extensions
        Function GetFilter(filters As IEnumerable(Of ViewFilter), fieldName As String) As ViewFilter
            ' The first match wins among duplicates; returns Nothing when none matches or the
            ' sequence is empty.
            Return filters.FirstOrDefault(Function(f) f.Field = fieldName)
        End Function

    End Module

End Namespace
