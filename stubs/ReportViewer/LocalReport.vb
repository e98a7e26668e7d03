' Stand-in for ReportViewer's LocalReport (Microsoft.Reporting.WebForms), which is not served.
' A renderer: only the members the data library site calls. Render reads the .rdlc at ReportPath
' (plain RDL 2008/2010: DataSets with Fields, ReportParameters, text boxes and one Table or Tablix)
' and lays out the report's headings, its parameters and one table row per data row, as a PDF 1.4
' document ("PDF") or a SpreadsheetML 2003 workbook ("Excel").
' Expressions understood: literals, =Fields!X.Value, =Parameters!X.Value, ="text", & joins, and
' =Sum/Count/Avg/Min/Max/First/Last(Fields!X.Value) and =CountRows() over the data rows.
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Reflection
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

        ''' <summary>Renders "PDF" or "Excel"; any other format throws.</summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim isPdf = String.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase)
            If Not isPdf AndAlso Not String.Equals(format, "Excel", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentOutOfRangeException("format", format, "Rendering format '" & format & "' is not available.")
            End If
            Dim content = New ReportReader(Me).Read(deviceInfo)
            streams = New String() {}
            warnings = New Warning() {}
            encoding = Nothing
            If isPdf Then
                mimeType = "application/pdf"
                fileNameExtension = "pdf"
                Return PdfReportWriter.Write(content)
            End If
            mimeType = "application/vnd.ms-excel"
            fileNameExtension = "xls"
            Return SpreadsheetReportWriter.Write(content)
        End Function
    End Class

    ''' <summary>What both formats show: headings, parameters, then the table rows (header rows first).</summary>
    Friend Class ReportContent
        Public Name As String
        Public Headings As New List(Of String)
        Public Parameters As New List(Of KeyValuePair(Of String, String))
        Public Rows As New List(Of ReportRow)
        Public PageWidth As Double = 612, PageHeight As Double = 792  ' points
        Public MarginTop As Double = 36, MarginBottom As Double = 36, MarginLeft As Double = 36, MarginRight As Double = 36
    End Class

    Friend Class ReportRow
        Public IsHeader As Boolean
        Public Values As New List(Of Object)
        Public Formats As New List(Of String)

        Public Function Text(i As Integer) As String
            If i >= Values.Count OrElse Values(i) Is Nothing OrElse IsDBNull(Values(i)) Then Return ""
            Dim formattable = TryCast(Values(i), IFormattable)
            If formattable IsNot Nothing AndAlso Not String.IsNullOrEmpty(Formats(i)) Then Return formattable.ToString(Formats(i), CultureInfo.CurrentCulture)
            Return Convert.ToString(Values(i), CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Reads the report definition and evaluates it against the data sources and parameters.</summary>
    Friend Class ReportReader
        Private Shared ReadOnly AggregatePattern As New Regex("^(Sum|Count|Avg|Min|Max|First|Last)\(\s*Fields!(\w+)\.Value\s*\)$", RegexOptions.IgnoreCase)
        Private Shared ReadOnly AnyAggregate As New Regex("\b(Sum|Count|Avg|Min|Max|First|Last|CountRows)\s*\(", RegexOptions.IgnoreCase)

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

            ' parameters: declared ones take the values set, else their default; setting an undeclared one fails
            Dim declared = Elements(doc.Root, "ReportParameter").ToList()
            For Each p In _report.Parameters
                If Not declared.Any(Function(d) d.@Name = p.Name) Then Throw New InvalidOperationException("An attempt was made to set a report parameter '" & p.Name & "' that is not defined in this report.")
            Next
            For Each d In declared
                Dim given = _report.Parameters.FirstOrDefault(Function(p) p.Name = d.@Name)
                Dim value As String
                If given IsNot Nothing Then
                    value = String.Join(", ", given.Values)
                ElseIf Elements(d, "DefaultValue").Any() Then
                    value = String.Join(", ", Elements(d, "Value").Select(Function(v) CStr(Evaluate(v.Value, Nothing))))
                ElseIf Child(d, "Nullable") = "true" Then
                    value = ""
                Else
                    Throw New InvalidOperationException("The '" & d.@Name & "' parameter is missing a value")
                End If
                _parameters(d.@Name) = value
                content.Parameters.Add(New KeyValuePair(Of String, String)(If(Child(d, "Prompt"), d.@Name), value))
            Next

            ' the table and the data set it shows
            Dim table = Elements(doc.Root, "Tablix").Concat(Elements(doc.Root, "Table")).FirstOrDefault()
            Dim dataSet = Elements(doc.Root, "DataSet").FirstOrDefault(Function(s) table IsNot Nothing AndAlso s.@Name = Child(table, "DataSetName"))
            If dataSet Is Nothing Then dataSet = Elements(doc.Root, "DataSet").FirstOrDefault()
            If dataSet IsNot Nothing Then
                For Each f In Elements(dataSet, "Field")
                    _fields(f.@Name) = If(Child(f, "DataField"), f.@Name)
                Next
                Dim source = _report.DataSources.FirstOrDefault(Function(s) s.Name = dataSet.@Name)
                If source Is Nothing Then Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & dataSet.@Name & "'.")
                _rows = DataRows(source.Value)
            End If

            ' headings: the text boxes outside the table, in order
            For Each box In Elements(doc.Root, "Textbox").Where(Function(b) Not b.Ancestors().Any(Function(a) a.Name.LocalName = "Tablix" OrElse a.Name.LocalName = "Table"))
                Dim text = Convert.ToString(Evaluate(TextboxValue(box), _rows.FirstOrDefault()), CultureInfo.CurrentCulture)
                If Not String.IsNullOrWhiteSpace(text) Then content.Headings.Add(text)
            Next
            If content.Headings.Count = 0 Then content.Headings.Add(content.Name)

            ' table rows: rows without a field reference are static (header before the details,
            ' footer after them); a row with one is repeated for every data row
            If table IsNot Nothing Then
                Dim seenDetail = False
                For Each row In table.Descendants().Where(Function(e) e.Name.LocalName = "TablixRow" OrElse e.Name.LocalName = "TableRow")
                    Dim boxes = row.Descendants().Where(Function(e) e.Name.LocalName = "Textbox").ToList()
                    Dim values = boxes.Select(Function(b) TextboxValue(b)).ToList()
                    Dim formats = boxes.Select(Function(b) If(b.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = "Format")?.Value, "")).ToList()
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
            End If

            ' page size: the device info, else the report's own page
            Dim page = Elements(doc.Root, "Page").FirstOrDefault()
            Dim pageSource = If(page, doc.Root)
            content.PageWidth = Size(DeviceSetting(deviceInfo, "PageWidth"), Size(Child(pageSource, "PageWidth"), content.PageWidth))
            content.PageHeight = Size(DeviceSetting(deviceInfo, "PageHeight"), Size(Child(pageSource, "PageHeight"), content.PageHeight))
            content.MarginTop = Size(DeviceSetting(deviceInfo, "MarginTop"), Size(Child(pageSource, "TopMargin"), content.MarginTop))
            content.MarginBottom = Size(DeviceSetting(deviceInfo, "MarginBottom"), Size(Child(pageSource, "BottomMargin"), content.MarginBottom))
            content.MarginLeft = Size(DeviceSetting(deviceInfo, "MarginLeft"), Size(Child(pageSource, "LeftMargin"), content.MarginLeft))
            content.MarginRight = Size(DeviceSetting(deviceInfo, "MarginRight"), Size(Child(pageSource, "RightMargin"), content.MarginRight))
            Return content
        End Function

        ''' <summary>The data rows of a data source value: a DataTable's rows, a sequence's items, or the one object.</summary>
        Private Shared Function DataRows(value As Object) As List(Of Object)
            If value Is Nothing Then Return New List(Of Object)
            If TypeOf value Is DataTable Then Return CType(value, DataTable).Rows.Cast(Of Object)().ToList()
            If TypeOf value Is IEnumerable AndAlso Not TypeOf value Is String Then Return CType(value, IEnumerable).Cast(Of Object)().ToList()
            Return New List(Of Object) From {value}
        End Function

        Private Function FieldValue(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            Dim member As String = Nothing
            If Not _fields.TryGetValue(field, member) Then member = field
            If TypeOf row Is DataRow Then
                Dim dataRow = CType(row, DataRow)
                Return If(dataRow.Table.Columns.Contains(member), dataRow(member), Nothing)
            End If
            Dim prop = row.GetType().GetProperty(member, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            Return If(prop Is Nothing, Nothing, prop.GetValue(row, Nothing))
        End Function

        ''' <summary>Evaluates a text box value for one data row (Nothing outside the details).</summary>
        Private Function Evaluate(expression As String, row As Object) As Object
            If expression Is Nothing OrElse Not expression.StartsWith("=") Then Return expression
            Dim terms = Regex.Split(expression.Substring(1), "&(?=(?:[^""]*""[^""]*"")*[^""]*$)").Select(Function(t) t.Trim()).ToList()
            If terms.Count = 1 Then Return Term(terms(0), row)
            Return String.Concat(terms.Select(Function(t) Convert.ToString(Term(t, row), CultureInfo.CurrentCulture)))
        End Function

        Private Function Term(text As String, row As Object) As Object
            Dim m As Match
            If text.Length >= 2 AndAlso text.StartsWith("""") AndAlso text.EndsWith("""") Then Return text.Substring(1, text.Length - 2).Replace("""""", """")
            m = Regex.Match(text, "^Fields!(\w+)\.Value$", RegexOptions.IgnoreCase)
            If m.Success Then Return FieldValue(row, m.Groups(1).Value)
            m = Regex.Match(text, "^Parameters!(\w+)\.(Value|Label)$", RegexOptions.IgnoreCase)
            If m.Success Then Return If(_parameters.ContainsKey(m.Groups(1).Value), _parameters(m.Groups(1).Value), Nothing)
            If Regex.IsMatch(text, "^CountRows\(\s*\)$", RegexOptions.IgnoreCase) Then Return _rows.Count
            m = AggregatePattern.Match(text)
            If m.Success Then
                Dim values = _rows.Select(Function(r) FieldValue(r, m.Groups(2).Value)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
                Select Case m.Groups(1).Value.ToLowerInvariant()
                    Case "count" : Return values.Count
                    Case "first" : Return values.FirstOrDefault()
                    Case "last" : Return values.LastOrDefault()
                End Select
                Dim numbers = values.Select(Function(v) Convert.ToDecimal(v, CultureInfo.InvariantCulture)).ToList()
                Select Case m.Groups(1).Value.ToLowerInvariant()
                    Case "sum" : Return numbers.Sum()
                    Case "avg" : Return If(numbers.Count = 0, Nothing, CObj(numbers.Average()))
                    Case "min" : Return If(numbers.Count = 0, Nothing, CObj(numbers.Min()))
                    Case Else : Return If(numbers.Count = 0, Nothing, CObj(numbers.Max()))
                End Select
            End If
            If Regex.IsMatch(text, "^Globals!ExecutionTime$", RegexOptions.IgnoreCase) Then Return Date.Now
            Return text
        End Function

        ''' <summary>A text box's value: RDL 2008's Value, or RDL 2010's text runs joined.</summary>
        Private Shared Function TextboxValue(box As XElement) As String
            Dim values = box.Descendants().Where(Function(e) e.Name.LocalName = "Value" AndAlso (e.Parent.Name.LocalName = "TextRun" OrElse e.Parent Is box)).Select(Function(e) e.Value).ToList()
            If values.Count = 1 Then Return values(0)
            Return "=" & String.Join(" & ", values.Select(Function(v) If(v.StartsWith("="), v.Substring(1), """" & v.Replace("""", """""") & """")))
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

        ''' <summary>An RDL size ("8.5in", "21cm", "10mm", "72pt") in points, or the fallback.</summary>
        Private Shared Function Size(text As String, fallback As Double) As Double
            If String.IsNullOrWhiteSpace(text) Then Return fallback
            Dim m = Regex.Match(text.Trim(), "^([0-9.]+)\s*(in|cm|mm|pt)$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return fallback
            Dim value = Double.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture)
            Select Case m.Groups(2).Value.ToLowerInvariant()
                Case "in" : Return value * 72
                Case "cm" : Return value * 72 / 2.54
                Case "mm" : Return value * 72 / 25.4
                Case Else : Return value
            End Select
        End Function
    End Class

End Namespace
