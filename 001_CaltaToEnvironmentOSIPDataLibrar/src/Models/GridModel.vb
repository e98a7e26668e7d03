' Grid view model built from another view model. It copies the source's dataset view, data, data
' type and parameters, and adds the page number to show.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Namespace Models
Public Class GridModel
    Inherits ViewModel

    Public Sub New(viewModel As ViewModel, page As Integer)
        Me.DatasetView = viewModel.DatasetView
        Me.Data = viewModel.Data
        Me.DataType = viewModel.DataType
        Me.Parameters = viewModel.Parameters
        ' The page is stored as given, with no range check.
        _Page = page
    End Sub

    Private _Page As Integer
    Public Property Page As Integer
        Get
            Return _Page
        End Get
        Set(value As Integer)
            _Page = value
        End Set
    End Property

End Class
End Namespace
