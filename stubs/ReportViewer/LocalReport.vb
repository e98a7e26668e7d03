' Stand-in for ReportViewer's LocalReport (Microsoft.Reporting.WebForms), which is not served.
' A renderer: only the members the data library site calls.
Namespace Global.Microsoft.Reporting.WebForms

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Warning
        Public Property Message As String
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public Property EnableHyperlinks As Boolean
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public ReadOnly Property Parameters As New List(Of ReportParameter)

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each parameter In parameters
                Me.Parameters.RemoveAll(Function(p) p.Name = parameter.Name)
                Me.Parameters.Add(parameter)
            Next
        End Sub

        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Throw New NotSupportedException("Rendering format '" & format & "' is not available.")
        End Function
    End Class

End Namespace
