' Holds a single DATASET_ID value that LINQ to SQL maps to a non-null Int column; the setter
' writes only when the value differs.
Imports System.Data.Linq.Mapping

Namespace Metadata
Public Class DatasetKeywordSearchResult

    Private _DATASET_ID As Integer
    <Column(Storage:="_DATASET_ID", DbType:="Int NOT NULL")> _
    Public Property DATASET_ID() As Integer
        Get
            Return Me._DATASET_ID
        End Get
        Set(ByVal value As Integer)
            If (Me._DATASET_ID <> value) Then
                Me._DATASET_ID = value
            End If
        End Set
    End Property

End Class
End Namespace
