' Wraps a DatasetView with its untyped data, the data's Type, an OData URL and parameters, and
' derives from the view's type code which view path renders it.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Namespace Models
  Public Class ViewModel
    Public Property DatasetView As DatasetView

    Public ReadOnly Property ViewName As String
      Get
        Dim Result As String = String.Empty
        If Not DatasetView Is Nothing Then
          ' E.g. "CHART" with ControlName "Trend" gives "Charts/Trend"; an unlisted code or no
          ' DatasetView leaves the empty string.
          Select Case DatasetView.View.ViewTypeCode
            Case "CHART"
              Result = "Charts" & "/" & DatasetView.View.ControlName
            Case "GRIDDIS"
              Result = "Grids" & "/" & DatasetView.View.ControlName
            Case "DOWNLOAD"
              Result = "Reports" & "/" & DatasetView.View.ControlName
            Case "FORMFILTER"
              Result = "FormFilters" & "/" & DatasetView.View.ControlName
          End Select
        End If
        Return Result
      End Get

    End Property

    Private _Data As Object
    Public Property Data As Object
      Set(value As Object)
        _Data = Value
      End Set
      Get
        Return _Data
      End Get
    End Property

    Public Property DataType As Type
    Public Property ODataURL As Object
    Public Property Parameters As List(Of Parameter)
  End Class
End Namespace
