Imports System.IO
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.DataVisualization.Charting
Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

' Reports (ReportRenderer through the LocalReport stand-in) and charts (ChartModel through the chart stand-in).
Public Class RendererTests

    Private Shared ReadOnly SamplePath As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "RendererSample.rdlc"))

    Private Shared Function Totals() As YearlyProductionTotals
        Return New YearlyProductionTotals With {
            .ProjectName = "Firebag",
            .ProductionData = New List(Of YearlyTotalProduction) From {
                New YearlyTotalProduction With {.Year = "2011", .TotalMiningBitumenM3 = 1234567D, .TotalThermalInSituBitumenM3 = 7654321D},
                New YearlyTotalProduction With {.Year = "2012", .TotalMiningBitumenM3 = 2345678D, .TotalThermalInSituBitumenM3 = Nothing}}}
    End Function

    Private Shared Function Settings(ParamArray properties As String()) As ReportInfo
        Dim info As New ReportInfo With {.Name = "RendererSample"}
        info.Properties.Add("Property", "ProductionData")
        For i = 0 To properties.Length - 1 Step 2
            info.Properties.Add(properties(i), properties(i + 1))
        Next
        info.ParameterPropertyMappings.Add("ProjectName", "ProjectName")
        Return info
    End Function

    <Fact>
    Public Sub PdfListsTheParametersAndEveryRowOnTheConfiguredPage()
        Dim report = New ReportRenderer(SamplePath, "PDF", Totals(), Settings("PageSizeAndOrientation", "LegalPortrait")).RenderReport()

        Dim text = Encoding.GetEncoding(28591).GetString(report.Bytes)
        Assert.Equal("application/pdf", report.MimeType)
        Assert.Equal("pdf", report.Extension)
        Assert.StartsWith("%PDF-1.4", text)
        Assert.EndsWith("%%EOF" & vbLf, text)
        Assert.Contains("/MediaBox [0 0 612 1008]", text)
        For Each value In {"Yearly total production", "Project: Firebag", "Mining bitumen (m3)", "2011", 1234567D.ToString("N0"), 7654321D.ToString("N0"), "2012", 2345678D.ToString("N0")}
            Assert.Contains("(" & value.Replace("(", "\(").Replace(")", "\)") & ") Tj", text)
        Next
    End Sub

    <Fact>
    Public Sub ExcelIsAWorkbookWithAHeaderAndOneRowPerDataRow()
        Dim report = New ReportRenderer(SamplePath, "Excel", Totals(), Settings()).RenderReport()

        Assert.Equal("application/vnd.ms-excel", report.MimeType)
        Assert.Equal("xls", report.Extension)
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim rows = XDocument.Load(New MemoryStream(report.Bytes)).Root.Element(ss + "Worksheet").Element(ss + "Table").Elements(ss + "Row").
            Select(Function(r) r.Elements(ss + "Cell").Select(Function(c) c.Value).ToArray()).ToList()
        Assert.Equal({"Project", "Firebag"}, rows(1))
        Dim header = rows.FindIndex(Function(r) r.FirstOrDefault() = "Year")
        Assert.Equal({"Year", "Mining bitumen (m3)", "In situ bitumen (m3)"}, rows(header))
        Assert.Equal({"2011", "1234567", "7654321"}, rows(header + 1))
        Assert.Equal({"2012", "2345678", ""}, rows(header + 2))
        Assert.Equal(header + 3, rows.Count)
    End Sub

    <Fact>
    Public Sub AFormattedChartRendersItsSeriesAsSvg()
        Dim model As New ChartModel(New ViewModel With {.Parameters = New List(Of Parameter) From {New Parameter("Width", "640"), New Parameter("Height", "360")}})
        Dim chart As New Chart With {.Palette = ChartColorPalette.None, .PaletteCustomColors = model.Colors.ToArray()}
        chart.Titles.Add("PM2.5 daily average")
        chart.Titles.Add(New Title("Data are provisional") With {.Name = "Disclaimer"})
        Dim area = chart.ChartAreas.Add("Main")
        area.AxisY.Title = "ug/m3"
        chart.Legends.Add("Stations")
        Dim columns = chart.Series.Add("Fort McKay")
        columns.Points.DataBindXY({"Jan", "Feb", "Mar"}, {4.5, 7.25, 3})
        Dim line = chart.Series.Add("Fort Chipewyan")
        line.ChartType = SeriesChartType.Line
        line.Points.AddXY("Jan", 2)
        line.Points.AddXY("Feb", 9)
        line.Points.AddXY("Mar", 5)
        model.FormatChart(chart)

        Dim html As New StringWriter
        chart.RenderControl(New HtmlTextWriter(html))

        Dim svg = XElement.Parse(html.ToString())
        Dim ns As XNamespace = "http://www.w3.org/2000/svg"
        Assert.Equal("640", svg.@width)
        Assert.Equal("360", svg.@height)
        Dim texts = svg.Descendants(ns + "text").ToList()
        Dim title = texts.First(Function(t) t.Value = "PM2.5 daily average")
        Assert.Equal("bold", title.@<font-weight>)
        Assert.Equal("13.33", title.@<font-size>)
        Assert.Equal("9.33", texts.First(Function(t) t.Value = "Data are provisional").@<font-size>)
        For Each label In {"ug/m3", "Jan", "Feb", "Mar", "Fort McKay", "Fort Chipewyan"}
            Assert.Contains(texts, Function(t) t.Value = label)
        Next
        Dim bars = svg.Descendants(ns + "g").First(Function(g) g.@<data-series> = "Fort McKay").Elements(ns + "rect").ToList()
        Assert.Equal(3, bars.Count)
        Assert.All(bars, Sub(b) Assert.Equal("#3782ee", b.@fill))
        ' the tallest column is the 7.25 one
        Assert.Equal(1, bars.IndexOf(bars.OrderByDescending(Function(b) Double.Parse(b.@height, Globalization.CultureInfo.InvariantCulture)).First()))
        Dim polyline = svg.Descendants(ns + "polyline").Single()
        Assert.Equal(3, polyline.@points.Split(" "c).Length)
        Assert.Equal("#fcac37", polyline.@stroke)
    End Sub

End Class
