' Holds the list of metadata datasets passed to its constructor, for a listing view.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata

Namespace Models
Public Class DatasetListingModel
    Public Property Datasets As List(Of Dataset)

    Public Sub New(datasets As List(Of Dataset))
        _Datasets = datasets
    End Sub
End Class
End Namespace
