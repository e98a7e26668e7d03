Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing
Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

''' <summary>
''' The PDF and Excel downloads of 001 (issue 14): DatasetController's PDF, Excel and
''' ValidateDownLoadParameters over the DOWNLOAD views of stubs/data/metadata-views-reports.sql, 001's
''' Views/Dataset/Reports/*.rdlc, ReportProperties.xml and ViewToProviderMapping.xml, and the
''' stand-in server of tests/app.config.
''' </summary>
Public Class ReportDatasetTests

    Private Shared ReadOnly Site As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../001_CaltaToEnvironmentOSIPDataLibrar/src"))

    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    ''' <summary>ReportRenderer maps "~/" through HttpContext.Current: a request of 001's site folder.</summary>
    Private Class SiteRequest
        Inherits Hosting.SimpleWorkerRequest

        Public Sub New()
            MyBase.New("/", Site, "", "", New StringWriter())
        End Sub

        Public Overrides Function MapPath(virtualPath As String) As String
            Return Path.Combine(Site, virtualPath.TrimStart("~"c, "/"c))
        End Function
    End Class

    ''' <summary>A DatasetController on a GET with this query; mappings and reports read as Application_Start does.</summary>
    Private Shared Function Dataset(Optional query As String = "") As DatasetController
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        HttpContext.Current = New HttpContext(New SiteRequest())
        Dim context As New FakeHttpContext(HttpUtility.ParseQueryString(query), site:="001_CaltaToEnvironmentOSIPDataLibrar/src")
        context.Application("ProviderMappings") = XDocument.Load(context.Server.MapPath("~/ViewToProviderMapping.xml")).
            Descendants("Mapping").ToDictionary(Function(m) m.@View, Function(m) m.@ProviderType)
        Dim reports As New List(Of ReportInfo)
        For Each el In XDocument.Load(context.Server.MapPath("~/ReportProperties.xml")).Descendants("Report")
            Dim r As New ReportInfo With {.Name = el.@Name}
            For Each child In el.Elements.Where(Function(c) c.Name.LocalName <> "Parameters")
                r.Properties.Add(child.Name.LocalName, child.Value)
            Next
            For Each p In el.Descendants("Parameter")
                r.ParameterPropertyMappings.Add(p.@Name, p.@Property)
            Next
            reports.Add(r)
        Next
        context.Application("ReportProperties") = reports
        Dim controller As New DatasetController
        controller.ControllerContext = New ControllerContext(context, New RouteData, controller)
        Return controller
    End Function

    Private Shared Function PdfText(file As FileContentResult) As String
        Return Encoding.GetEncoding(28591).GetString(file.FileContents)
    End Function

    <Fact>
    Public Sub TotalProductionPdfIsNamedAfterTheProjectAndListsEveryYear()
        Dim file = DirectCast(Dataset().PDF(6000), FileContentResult)

        Dim totals = DirectCast(New DataProviders.YearlyTotalProductionProvider().GetData(New List(Of Parameter)), YearlyProductionTotals)
        Assert.Equal("Total Oil Sands Production.pdf", file.FileDownloadName)
        Assert.Equal("application/pdf", file.ContentType)
        Dim text = PdfText(file)
        Assert.StartsWith("%PDF-1.4", text)
        Assert.Contains("(Project: Total Oil Sands Production) Tj", text)
        Assert.NotEmpty(totals.ProductionData)
        For Each total In totals.ProductionData
            Assert.Contains("(" & total.Year & ") Tj", text)
            Assert.Contains("(" & total.TotalMiningBitumenM3.Value.ToString("N0") & ") Tj", text)
        Next
    End Sub

    ''' <summary>A download is the full set of the paged grid of the same station: one sheet row per reading.</summary>
    <Theory>
    <InlineData(6001, 2, "Air Quality Index Measurements.xls", "ReadingDateTime")>
    <InlineData(6004, 5, "Water Quantity Measurements.xls", "ReadingDate")>
    Public Sub ExcelHoldsTheFullSetOfThePagedGrid(downloadId As Integer, gridId As Integer, name As String, dateField As String)
        Dim file = DirectCast(Dataset().Excel(downloadId), FileContentResult)

        Dim grid = DirectCast(Dataset().Grid(New GridInput With {.GridViewID = gridId}).ViewData.Model, GridModel)
        Assert.Equal(name, file.FileDownloadName)
        Assert.Equal("application/vnd.ms-excel", file.ContentType)
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim rows = XDocument.Load(New MemoryStream(file.FileContents)).Descendants(ss + "Row").ToList()
        Dim readings = rows.Where(Function(r) r.Descendants(ss + "Data").Any(Function(d) d.Attribute(ss + "Type")?.Value = "DateTime")).ToList()
        Assert.Equal(15, CType(grid.Data.Measurements.Count, Integer))
        Assert.True(grid.Data.TotalCount > 15)
        Assert.Equal(CType(grid.Data.TotalCount, Integer), readings.Count)
        Assert.Equal(CDate(CallByName(grid.Data.Measurements(0), dateField, CallType.Get)), Date.Parse(readings(0).Descendants(ss + "Data").First().Value))
    End Sub

    <Fact>
    Public Sub PartyEnforcementsPdfListsOnlyTheNamedPartyWithItsTotalPenalty()
        Dim text = PdfText(DirectCast(Dataset().PDF(6007), FileContentResult))

        Dim actions = New Data.DataQueries().GetEnforcementsByAccountableParty("Athabasca Ridge Mining Ltd.")
        Assert.Contains("(" & actions.Count & " actions) Tj", text)
        Assert.Contains("(" & actions.Sum(Function(a) a.Penalty.GetValueOrDefault).ToString("N0") & ") Tj", text)
        Assert.DoesNotContain("Cold Lake Heavy Oil Company", text)
    End Sub

    <Theory>
    <InlineData(6000, "", "ok")>
    <InlineData(6004, "", "ok")>
    <InlineData(6003, "", "No CASA Station Id specified")>
    <InlineData(6003, "CasaStationID=1070", "ok")>
    Public Sub ValidateDownLoadParametersGivesOkOrTheValidatorsMessage(id As Integer, query As String, expected As String)
        Dim result = DirectCast(Dataset(query).ValidateDownLoadParameters(id), JavaScriptResult)

        Assert.Equal(expected, result.Script)
    End Sub

End Class
