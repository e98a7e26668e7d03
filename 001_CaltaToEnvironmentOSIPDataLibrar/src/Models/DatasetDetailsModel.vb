' Holds one metadata dataset and a query string for a details view.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata

Namespace Models
Public Class DatasetDetailsModel
    Public Property Dataset As Dataset
    Public Property QueryString As String
End Class
End Namespace
