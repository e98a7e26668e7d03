' Stand-in for ReportViewer's LocalReport (Microsoft.Reporting.WebForms), which is not served.
' A renderer: only the members the data library site calls. Render reads the .rdlc at ReportPath
' (RDL 2010 as the reports under 001's Views/Dataset/Reports: one DataSet with Fields,
' ReportParameters, a title text box and one Tablix bound to a list) and lays out the title, the
' parameters and one table row per data row, as a PDF 1.4 document ("PDF") or a SpreadsheetML
' 2003 workbook ("Excel"), on the page size the device info gives in inches.
' Expressions understood: literals, =Fields!X.Value, =Parameters!X.Value, ="text", & joins, and
' =Sum(Fields!X.Value), =First(Fields!X.Value) and =CountRows() over the data rows.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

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
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public Property EnableHyperlinks As Boolean
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Friend ReadOnly Property Parameters As New List(Of ReportParameter)

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            Me.Parameters.AddRange(parameters)
        End Sub

        ''' <summary>Renders "PDF", else "Excel" (the two formats the site asks for); sets mimeType and fileNameExtension.</summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim content = New ReportReader(Me).Read(deviceInfo)
            If format = "PDF" Then
                mimeType = "application/pdf"
                fileNameExtension = "pdf"
                Return PdfReportWriter.Write(content)
            End If
            mimeType = "application/vnd.ms-excel"
            fileNameExtension = "xls"
            Return SpreadsheetReportWriter.Write(content)
        End Function
    End Class

    ''' <summary>What both formats show: the title, parameters, then the table rows (header rows first).</summary>
    Friend Class ReportContent
        Public Name As String
        Public Title As String
        Public Parameters As New List(Of KeyValuePair(Of String, String))
        Public Rows As New List(Of ReportRow)
        Public PageWidth As Double = 612, PageHeight As Double = 792  ' points; the device info's for PDF, unused by Excel
        Public MarginTop As Double = 36, MarginBottom As Double = 36, MarginLeft As Double = 36, MarginRight As Double = 36
    End Class

    Friend Class ReportRow
        Public IsHeader As Boolean
        Public Values As New List(Of Object)
        Public Formats As New List(Of String)

        Public Function Text(i As Integer) As String
            If Values(i) Is Nothing Then Return ""
            Dim formattable = TryCast(Values(i), IFormattable)
            If formattable IsNot Nothing AndAlso Not String.IsNullOrEmpty(Formats(i)) Then Return formattable.ToString(Formats(i), CultureInfo.CurrentCulture)
            Return Convert.ToString(Values(i), CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Reads the report definition and evaluates it against the data sources and parameters.</summary>
    Friend Class ReportReader
        Private Shared ReadOnly AggregatePattern As New Regex("^(Sum|First)\(\s*Fields!(\w+)\.Value\s*\)$", RegexOptions.IgnoreCase)
        Private Shared ReadOnly AnyAggregate As New Regex("\b(Sum|First|CountRows)\s*\(", RegexOptions.IgnoreCase)

        Private ReadOnly _report As LocalReport
        Private ReadOnly _fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _parameters As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private _rows As New List(Of Object)

        Public Sub New(report As LocalReport)
            _report = report
        End Sub

        Public Function Read(deviceInfo As String) As ReportContent
            Dim doc = XDocument.Load(_report.ReportPath)
            Dim content As New ReportContent With {.Name = Path.GetFileNameWithoutExtension(_report.ReportPath)}

            ' parameters: declared ones take the values set; a declared one left unset must be Nullable
            For Each d In Elements(doc.Root, "ReportParameter")
                Dim given = _report.Parameters.FirstOrDefault(Function(p) p.Name = d.@Name)
                Dim value As String
                If given IsNot Nothing Then
                    value = String.Join(", ", given.Values)
                ElseIf Child(d, "Nullable") = "true" Then
                    value = ""
                Else
                    Throw New InvalidOperationException("The '" & d.@Name & "' parameter is missing a value")
                End If
                _parameters(d.@Name) = value
                content.Parameters.Add(New KeyValuePair(Of String, String)(Child(d, "Prompt"), value))
            Next

            ' the table and the data set it shows
            Dim table = Elements(doc.Root, "Tablix").First()
            Dim dataSet = Elements(doc.Root, "DataSet").First(Function(s) s.@Name = Child(table, "DataSetName"))
            For Each f In Elements(dataSet, "Field")
                _fields(f.@Name) = Child(f, "DataField")
            Next
            Dim source = _report.DataSources.FirstOrDefault(Function(s) s.Name = dataSet.@Name)
            If source Is Nothing Then Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & dataSet.@Name & "'.")
            If source.Value IsNot Nothing Then _rows = CType(source.Value, IEnumerable).Cast(Of Object)().ToList()

            ' title: the text box outside the table
            Dim title = Elements(doc.Root, "Textbox").First(Function(b) Not b.Ancestors().Any(Function(a) a.Name.LocalName = "Tablix"))
            content.Title = Convert.ToString(Evaluate(TextboxValue(title), Nothing), CultureInfo.CurrentCulture)

            ' table rows: rows without a field reference are static (header before the details,
            ' footer after them); a row with one is repeated for every data row
            Dim seenDetail = False
            For Each row In Elements(table, "TablixRow")
                Dim boxes = Elements(row, "Textbox").ToList()
                Dim values = boxes.Select(Function(b) TextboxValue(b)).ToList()
                Dim formats = boxes.Select(Function(b) If(Elements(b, "Format").FirstOrDefault()?.Value, "")).ToList()
                Dim isDetail = values.Any(Function(v) v.Contains("Fields!") AndAlso Not AnyAggregate.IsMatch(v))
                If isDetail Then
                    seenDetail = True
                    For Each item In _rows
                        content.Rows.Add(New ReportRow With {.Values = values.Select(Function(v) Evaluate(v, item)).ToList(), .Formats = formats})
                    Next
                Else
                    content.Rows.Add(New ReportRow With {.IsHeader = Not seenDetail, .Values = values.Select(Function(v) Evaluate(v, Nothing)).ToList(), .Formats = formats})
                End If
            Next

            ' page size: the device info (PDF's), else the defaults
            content.PageWidth = Size(DeviceSetting(deviceInfo, "PageWidth"), content.PageWidth)
            content.PageHeight = Size(DeviceSetting(deviceInfo, "PageHeight"), content.PageHeight)
            content.MarginTop = Size(DeviceSetting(deviceInfo, "MarginTop"), content.MarginTop)
            content.MarginBottom = Size(DeviceSetting(deviceInfo, "MarginBottom"), content.MarginBottom)
            content.MarginLeft = Size(DeviceSetting(deviceInfo, "MarginLeft"), content.MarginLeft)
            content.MarginRight = Size(DeviceSetting(deviceInfo, "MarginRight"), content.MarginRight)
            Return content
        End Function

        Private Function FieldValue(row As Object, field As String) As Object
            Return row.GetType().GetProperty(_fields(field)).GetValue(row, Nothing)
        End Function

        ''' <summary>Evaluates a text box value for one data row (Nothing outside the details).</summary>
        Private Function Evaluate(expression As String, row As Object) As Object
            If Not expression.StartsWith("=") Then Return expression
            Dim terms = Regex.Split(expression.Substring(1), "&(?=(?:[^""]*""[^""]*"")*[^""]*$)").Select(Function(t) t.Trim()).ToList()
            If terms.Count = 1 Then Return Term(terms(0), row)
            Return String.Concat(terms.Select(Function(t) Convert.ToString(Term(t, row), CultureInfo.CurrentCulture)))
        End Function

        Private Function Term(text As String, row As Object) As Object
            Dim m As Match
            If text.Length >= 2 AndAlso text.StartsWith("""") AndAlso text.EndsWith("""") Then Return text.Substring(1, text.Length - 2)
            m = Regex.Match(text, "^Fields!(\w+)\.Value$", RegexOptions.IgnoreCase)
            If m.Success Then Return FieldValue(row, m.Groups(1).Value)
            m = Regex.Match(text, "^Parameters!(\w+)\.Value$", RegexOptions.IgnoreCase)
            If m.Success Then Return _parameters(m.Groups(1).Value)
            If Regex.IsMatch(text, "^CountRows\(\s*\)$", RegexOptions.IgnoreCase) Then Return _rows.Count
            m = AggregatePattern.Match(text)
            If m.Success Then
                Dim values = _rows.Select(Function(r) FieldValue(r, m.Groups(2).Value)).Where(Function(v) v IsNot Nothing).ToList()
                If m.Groups(1).Value.ToLowerInvariant() = "first" Then Return values.FirstOrDefault()
                Return values.Sum(Function(v) Convert.ToDecimal(v, CultureInfo.InvariantCulture))
            End If
            Return text
        End Function

        ''' <summary>A text box's value: the Value of its one text run.</summary>
        Private Shared Function TextboxValue(box As XElement) As String
            Return Elements(box, "TextRun").First().Elements().First(Function(e) e.Name.LocalName = "Value").Value
        End Function

        Private Shared Function Elements(root As XElement, localName As String) As IEnumerable(Of XElement)
            Return root.Descendants().Where(Function(e) e.Name.LocalName = localName)
        End Function

        Private Shared Function Child(element As XElement, localName As String) As String
            Return element.Elements().FirstOrDefault(Function(e) e.Name.LocalName = localName)?.Value
        End Function

        Private Shared Function DeviceSetting(deviceInfo As String, name As String) As String
            If String.IsNullOrWhiteSpace(deviceInfo) Then Return Nothing
            Dim m = Regex.Match(deviceInfo, "<" & name & ">\s*([^<]*?)\s*</" & name & ">")
            Return If(m.Success, m.Groups(1).Value, Nothing)
        End Function

        ''' <summary>A size in inches ("8.5in") in points, or the fallback when there is none.</summary>
        Private Shared Function Size(text As String, fallback As Double) As Double
            If text Is Nothing Then Return fallback
            Return Double.Parse(text.Substring(0, text.Length - 2), CultureInfo.InvariantCulture) * 72
        End Function
    End Class

End Namespace
