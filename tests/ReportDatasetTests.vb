Imports System.IO
Imports System.Text
Imports System.Web.Mvc
Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

''' <summary>
''' The PDF and Excel downloads of 001: DatasetController's PDF, Excel and
''' ValidateDownLoadParameters over the DOWNLOAD views of stubs/data/metadata-views-reports.sql, 001's
''' Views/Dataset/Reports/*.rdlc, ReportProperties.xml and ViewToProviderMapping.xml, and the
''' stand-in server of tests/app.config.
''' </summary>
Public Class ReportDatasetTests

    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    Private Shared Function PdfText(file As FileContentResult) As String
        Return Encoding.GetEncoding(28591).GetString(file.FileContents)
    End Function

    <Fact>
    Public Sub TotalProductionPdfIsNamedAfterTheProjectAndListsEveryYear()
        Dim file = DirectCast(DatasetOnGet().PDF(6000), FileContentResult)

        Assert.Equal("Total Oil Sands Production.pdf", file.FileDownloadName)
        Assert.Equal("application/pdf", file.ContentType)
        Dim text = PdfText(file)
        Assert.StartsWith("%PDF-1.4", text)
        Assert.Contains("(Project: Total Oil Sands Production) Tj", text)
        For y = Now.Year - 6 To Now.Year - 1
            Assert.Contains("(" & y & ") Tj", text)
        Next
        ' stubs/data/oilsands/YearlySeeds.json, last year: the bitumen of the mines 1, 2, 4 and 51.
        Assert.Contains("(30,016,814) Tj", text)
    End Sub

    ''' <summary>A download is the full set of the paged grid of the same station: one sheet row per reading.</summary>
    <Theory>
    <InlineData(6001, 2, "Air Quality Index Measurements.xls", "ReadingDateTime")>
    <InlineData(6004, 5, "Water Quantity Measurements.xls", "ReadingDate")>
    Public Sub ExcelHoldsTheFullSetOfThePagedGrid(downloadId As Integer, gridId As Integer, name As String, dateField As String)
        Dim file = DirectCast(DatasetOnGet().Excel(downloadId), FileContentResult)

        Dim grid = DirectCast(DatasetOnGet().Grid(New GridInput With {.GridViewID = gridId}).ViewData.Model, GridModel)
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
        Dim text = PdfText(DirectCast(DatasetOnGet().PDF(6007), FileContentResult))

        ' stubs/data/enforcements/Enforcements.json: the party's three actions in the oil sands area, one with a penalty of $45,000.
        Assert.Contains("(3 actions) Tj", text)
        Assert.Contains("(45,000) Tj", text)
        Assert.DoesNotContain("Cold Lake Heavy Oil Company", text)
    End Sub

    <Theory>
    <InlineData(6000, "", "ok")>
    <InlineData(6004, "", "ok")>
    <InlineData(6003, "", "No CASA Station Id specified")>
    <InlineData(6003, "CasaStationID=1070", "ok")>
    Public Sub ValidateDownLoadParametersGivesOkOrTheValidatorsMessage(id As Integer, query As String, expected As String)
        Dim result = DirectCast(DatasetOnGet(query).ValidateDownLoadParameters(id), JavaScriptResult)

        Assert.Equal(expected, result.Script)
    End Sub

End Class
