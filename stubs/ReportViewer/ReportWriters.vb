' Part of the ReportViewer stand-in: writes a laid-out report (ReportContent) as a PDF 1.4
' document (Helvetica, pages with the table header repeated, a correct xref table) or as a
' SpreadsheetML 2003 workbook that Excel opens.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

Namespace Global.Microsoft.Reporting.WebForms

    ''' <summary>
    ''' In this stub the PDF layout comes from the text alone, with Helvetica at fixed sizes and
    ''' rows stacked down the page. ReportViewer's PDF renderer instead places each text box at the
    ''' position, size and style that the .rdlc gives it.
    ''' </summary>
    Friend NotInheritable Class PdfReportWriter
        ' Helvetica glyph widths (1/1000 em) of the characters 32 to 126.
        Private Shared ReadOnly Widths As Integer() = {
            278, 278, 355, 556, 556, 889, 667, 191, 333, 333, 389, 584, 278, 333, 278, 278,
            556, 556, 556, 556, 556, 556, 556, 556, 556, 556, 278, 278, 584, 584, 584, 556,
            1015, 667, 667, 722, 722, 667, 611, 778, 722, 278, 500, 667, 556, 833, 722, 778,
            667, 778, 722, 667, 611, 722, 667, 944, 667, 667, 611, 278, 278, 278, 469, 556,
            333, 556, 556, 500, 556, 556, 278, 556, 556, 222, 222, 500, 222, 833, 556, 556,
            556, 556, 333, 500, 278, 556, 500, 722, 500, 500, 500, 334, 260, 334, 584}
        Private Const CellSize As Double = 9

        Private ReadOnly _content As ReportContent
        Private ReadOnly _pages As New List(Of StringBuilder)
        Private _page As StringBuilder
        Private _y As Double

        Private Sub New(content As ReportContent)
            _content = content
        End Sub

        Public Shared Function Write(content As ReportContent) As Byte()
            Return New PdfReportWriter(content).Build()
        End Function

        Private Function Build() As Byte()
            Dim c = _content
            Dim usable = c.PageWidth - c.MarginLeft - c.MarginRight
            NewPage()
            Paragraph(c.Title, 14, True, usable)
            For Each p In c.Parameters
                Paragraph(p.Key & ": " & p.Value, CellSize, False, usable)
            Next
            _y -= 8

            ' column widths: each column's natural width, shared out fairly when they do not fit
            Dim columns = c.Rows.Max(Function(r) r.Values.Count)
            ' Column widths here come from the widest cell text in each column. The widths that
            ' the report's Tablix declares are ignored, unlike ReportViewer, which renders the
            ' columns at the declared widths.
            Dim natural = Enumerable.Range(0, columns).Select(Function(i) c.Rows.Max(Function(r) TextWidth(r.Text(i), CellSize, r.IsHeader)) + 8).ToArray()
            Dim widths(columns - 1) As Double
            Dim remaining = usable
            Dim order = Enumerable.Range(0, columns).OrderBy(Function(i) natural(i)).ToList()
            For k = 0 To order.Count - 1
                widths(order(k)) = Math.Min(natural(order(k)), remaining / (columns - k))
                remaining -= widths(order(k))
            Next

            Dim headers = c.Rows.Where(Function(r) r.IsHeader).ToList()
            For Each r In headers
                TableRow(r, widths)
            Next
            For Each r In c.Rows.Where(Function(x) Not x.IsHeader)
                If _y - RowHeight(r, widths) < c.MarginBottom + 14 Then
                    NewPage()
                    For Each h In headers
                        TableRow(h, widths)
                    Next
                End If
                TableRow(r, widths)
            Next
            Return Assemble()
        End Function

        Private Sub NewPage()
            _page = New StringBuilder
            _pages.Add(_page)
            _y = _content.PageHeight - _content.MarginTop
        End Sub

        Private Sub Paragraph(text As String, size As Double, bold As Boolean, width As Double)
            For Each line In Wrap(text, width, size, bold)
                _y -= size * 1.3
                Show(_content.MarginLeft, _y + size * 0.25, line, size, bold)
            Next
        End Sub

        Private Function RowHeight(row As ReportRow, widths As Double()) As Double
            Dim lines = Enumerable.Range(0, widths.Length).Max(Function(i) Wrap(row.Text(i), widths(i) - 6, CellSize, row.IsHeader).Count)
            Return Math.Max(1, lines) * CellSize * 1.2 + 4
        End Function

        Private Sub TableRow(row As ReportRow, widths As Double())
            Dim height = RowHeight(row, widths)
            Dim x = _content.MarginLeft
            Dim total = widths.Sum()
            ' The grey fill behind header rows is fixed in this stub. ReportViewer draws whatever
            ' background and borders the text boxes' styles define.
            If row.IsHeader Then _page.AppendFormat("0.9 g {0} {1} {2} {3} re f 0 g" & vbLf, N(x), N(_y - height), N(total), N(height))
            For i = 0 To widths.Length - 1
                Dim value = row.Values(i)
                Dim numeric = TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Integer
                Dim lines = Wrap(row.Text(i), widths(i) - 6, CellSize, row.IsHeader)
                For k = 0 To lines.Count - 1
                    Dim left = If(numeric, x + widths(i) - 3 - TextWidth(lines(k), CellSize, row.IsHeader), x + 3)
                    Show(left, _y - 2 - (k + 1) * CellSize * 1.2 + CellSize * 0.25, lines(k), CellSize, row.IsHeader)
                Next
                x += widths(i)
            Next
            _y -= height
            _page.AppendFormat("0.75 G 0.5 w {0} {1} m {2} {1} l S 0 G" & vbLf, N(_content.MarginLeft), N(_y), N(_content.MarginLeft + total))
        End Sub

        Private Sub Show(x As Double, y As Double, text As String, size As Double, bold As Boolean)
            _page.AppendFormat("BT /{0} {1} Tf 1 0 0 1 {2} {3} Tm ({4}) Tj ET" & vbLf, If(bold, "F2", "F1"), N(size), N(x), N(y), PdfText(text))
        End Sub

        ''' <summary>Breaks text into lines no wider than width, at spaces where it can.</summary>
        Private Shared Function Wrap(text As String, width As Double, size As Double, bold As Boolean) As List(Of String)
            Dim lines As New List(Of String)
            For Each part In If(text, "").Replace(vbCr, "").Split(ChrW(10))
                Dim line = ""
                For Each word In part.Split(" "c)
                    Dim candidate = If(line = "", word, line & " " & word)
                    If TextWidth(candidate, size, bold) <= width Then
                        line = candidate
                        Continue For
                    End If
                    If line <> "" Then lines.Add(line)
                    line = ""
                    For Each ch In word
                        If line <> "" AndAlso TextWidth(line & ch, size, bold) > width Then lines.Add(line) : line = ""
                        line &= ch
                    Next
                Next
                lines.Add(line)
            Next
            Return lines
        End Function

        Private Shared Function TextWidth(text As String, size As Double, bold As Boolean) As Double
            Dim units = If(text, "").Sum(Function(ch) If(AscW(ch) >= 32 AndAlso AscW(ch) <= 126, Widths(AscW(ch) - 32), 556))
            Return units * size / 1000 * If(bold, 1.08, 1)
        End Function

        ''' <summary>A PDF string body in WinAnsi encoding, escaped.</summary>
        Private Shared Function PdfText(text As String) As String
            Dim sb As New StringBuilder
            For Each b In Encoding.GetEncoding(1252).GetBytes(If(text, ""))
                If b = 40 OrElse b = 41 OrElse b = 92 Then
                    sb.Append("\"c).Append(ChrW(b))
                ElseIf b < 32 OrElse b > 126 Then
                    sb.Append("\"c).Append(Convert.ToString(b, 8).PadLeft(3, "0"c))
                Else
                    sb.Append(ChrW(b))
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function N(value As Double) As String
            Return value.ToString("0.##", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Numbers the objects (catalog, pages, fonts, info, then page and content pairs) and writes the file.</summary>
        Private Function Assemble() As Byte()
            Dim objects As New List(Of String)
            Dim pageCount = _pages.Count
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objects.Add(String.Format("<< /Type /Pages /Kids [{0}] /Count {1} >>", String.Join(" ", Enumerable.Range(0, pageCount).Select(Function(i) (6 + 2 * i) & " 0 R")), pageCount))
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>")
            objects.Add(String.Format("<< /Title ({0}) /Producer (ReportViewer stand-in) /CreationDate (D:{1:yyyyMMddHHmmss}) >>", PdfText(_content.Name), Date.Now))
            For i = 0 To pageCount - 1
                Dim page = _pages(i)
                ' Every page gets a "Page n of m" line in this stub. ReportViewer prints page
                ' numbers only when the report defines a page footer that shows them.
                Dim footer = String.Format("Page {0} of {1}", i + 1, pageCount)
                page.AppendFormat("BT /F1 8 Tf 1 0 0 1 {0} {1} Tm ({2}) Tj ET" & vbLf, N(_content.PageWidth - _content.MarginRight - TextWidth(footer, 8, False)), N(_content.MarginBottom), footer)
                objects.Add(String.Format("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents {2} 0 R >>",
                                          N(_content.PageWidth), N(_content.PageHeight), 7 + 2 * i))
                objects.Add(String.Format("<< /Length {0} >>" & vbLf & "stream" & vbLf & "{1}endstream", page.Length, page))
            Next

            Dim latin1 = Encoding.GetEncoding(28591)
            Using output As New MemoryStream
                Dim write = Sub(s As String)
                                Dim bytes = latin1.GetBytes(s)
                                output.Write(bytes, 0, bytes.Length)
                            End Sub
                write("%PDF-1.4" & vbLf & "%" & ChrW(226) & ChrW(227) & ChrW(207) & ChrW(211) & vbLf)
                Dim offsets As New List(Of Long)
                For i = 0 To objects.Count - 1
                    offsets.Add(output.Position)
                    write(String.Format("{0} 0 obj" & vbLf & "{1}" & vbLf & "endobj" & vbLf, i + 1, objects(i)))
                Next
                Dim xref = output.Position
                Dim table As New StringBuilder
                table.AppendFormat("xref" & vbLf & "0 {0}" & vbLf & "0000000000 65535 f " & vbLf, objects.Count + 1)
                For Each offset In offsets
                    table.AppendFormat("{0:D10} 00000 n " & vbLf, offset)
                Next
                table.AppendFormat("trailer" & vbLf & "<< /Size {0} /Root 1 0 R /Info 5 0 R >>" & vbLf & "startxref" & vbLf & "{1}" & vbLf & "%%EOF" & vbLf, objects.Count + 1, xref)
                write(table.ToString())
                Return output.ToArray()
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Here the "Excel" format is a SpreadsheetML 2003 XML workbook, although LocalReport still
    ''' labels it as an .xls file. ReportViewer's Excel renderer writes a binary Excel 97-2003
    ''' workbook instead.
    ''' </summary>
    Friend NotInheritable Class SpreadsheetReportWriter
        Private Shared ReadOnly Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

        Public Shared Function Write(content As ReportContent) As Byte()
            Dim columns = content.Rows.Max(Function(r) r.Values.Count)
            Dim table As New XElement(Ss + "Table")
            For i = 0 To columns - 1
                Dim index = i
                Dim longest = content.Rows.Max(Function(r) r.Text(index).Length)
                table.Add(New XElement(Ss + "Column", New XAttribute(Ss + "Width", Math.Min(300, Math.Max(50, longest * 6 + 10)))))
            Next
            table.Add(New XElement(Ss + "Row", Cell(content.Title, "String", "title")))
            For Each p In content.Parameters
                table.Add(New XElement(Ss + "Row", Cell(p.Key, "String", "bold"), Cell(p.Value, "String", Nothing)))
            Next
            table.Add(New XElement(Ss + "Row"))
            For Each r In content.Rows
                Dim row As New XElement(Ss + "Row")
                For i = 0 To r.Values.Count - 1
                    Dim value = r.Values(i)
                    If r.IsHeader Then
                        row.Add(Cell(r.Text(i), "String", "header"))
                    ElseIf TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Integer Then
                        row.Add(Cell(Convert.ToString(value, CultureInfo.InvariantCulture), "Number", Nothing))
                    ElseIf TypeOf value Is Date Then
                        row.Add(Cell(CDate(value).ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture), "DateTime", "date"))
                    Else
                        row.Add(Cell(r.Text(i), "String", Nothing))
                    End If
                Next
                table.Add(row)
            Next

            Dim workbook As New XElement(Ss + "Workbook",
                New XAttribute(XNamespace.Xmlns + "ss", Ss.NamespaceName), New XAttribute("xmlns", Ss.NamespaceName),
                New XElement(Ss + "Styles",
                    Style("title", New XElement(Ss + "Font", New XAttribute(Ss + "Bold", 1), New XAttribute(Ss + "Size", 14))),
                    Style("bold", New XElement(Ss + "Font", New XAttribute(Ss + "Bold", 1))),
                    Style("header", New XElement(Ss + "Font", New XAttribute(Ss + "Bold", 1)), New XElement(Ss + "Interior", New XAttribute(Ss + "Color", "#E6E6E6"), New XAttribute(Ss + "Pattern", "Solid"))),
                    Style("date", New XElement(Ss + "NumberFormat", New XAttribute(Ss + "Format", "General Date")))),
                New XElement(Ss + "Worksheet", New XAttribute(Ss + "Name", content.Name), table))
            Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing), New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""), workbook)

            Using output As New MemoryStream
                Using writer = XmlWriter.Create(output, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False), .Indent = True})
                    doc.Save(writer)
                End Using
                Return output.ToArray()
            End Using
        End Function

        Private Shared Function Style(id As String, ParamArray children As Object()) As XElement
            Return New XElement(Ss + "Style", New XAttribute(Ss + "ID", id), children)
        End Function

        Private Shared Function Cell(value As String, type As String, styleId As String) As XElement
            Dim result As New XElement(Ss + "Cell", New XElement(Ss + "Data", New XAttribute(Ss + "Type", type), If(value, "")))
            If styleId IsNot Nothing Then result.Add(New XAttribute(Ss + "StyleID", styleId))
            Return result
        End Function
    End Class

End Namespace
