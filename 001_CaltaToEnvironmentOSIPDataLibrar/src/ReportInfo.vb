' RenderedReport keeps report output bytes with MIME type and extension, settable only in its
' constructor. ReportInfo names a report and starts with two empty dictionaries of properties and
' parameter-to-property mappings.
Imports Microsoft.Reporting.WebForms

Public Class RenderedReport
  Public ReadOnly Property Bytes As Byte()
  Public ReadOnly Property MimeType As String
  Public ReadOnly Property [Extension] As String

  Public Sub New(bytes As Byte(), mimeType As String, extension As String)
    Me.Bytes = bytes
    Me.MimeType = mimeType
    Me.Extension = extension
  End Sub
End Class
Public Class ReportInfo
  Public Property Name As String
  Public Property Properties As New Dictionary(Of String, String)
  Public Property ParameterPropertyMappings As New Dictionary(Of String, String)
End Class
