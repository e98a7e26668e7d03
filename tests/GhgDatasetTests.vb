Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports SG = CaltaTo.Environment.OSIP.DataLibrary.Data.SpecGas
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing

''' <summary>
''' The greenhouse gas, emissions and SGER compliance dataset views of 001: each
''' provider's GetData with the parameters of the seed rows (stubs/data/metadata-views-ghg.sql),
''' against the stand-in server of tests/app.config (stubs/data/oilsands and specgas), and the
''' XML files embedded in 003.
''' </summary>
Public Class GhgDatasetTests

    ''' <summary>
    ''' Runs once, before the first test of the class, so the configuration is fixed before any
    ''' provider reaches HttpRuntime.Cache.
    ''' </summary>
    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    Private Shared Function Setting(key As String) As Uri
        ' A missing key passes Nothing to New Uri, which throws.
        Return New Uri(System.Configuration.ConfigurationManager.AppSettings(key))
    End Function


    ''' <summary>The numbers 002's climate change lightboxes embed, with their ProjectId, Width and Height.</summary>
    <Fact>
    Public Sub LightboxNumbersGiveTheProjectsComplianceIntensityAndEmissions()
        ' Uses the same query that LightboxTests expects the climate change pages to put in their
        ' C30, C31 and C32 URLs.
        Const query = "ProjectId=6&Width=705&Height=365"
        ' Each chart comes from its own controller and context. The cast to ViewResult throws if
        ' the action returns any other kind of result.
        Dim c30 = DirectCast(DirectCast(DatasetOnGet(query).ChartByNumber("C30"), ViewResult).ViewData.Model, ChartModel)
        Dim c31 = DirectCast(DirectCast(DatasetOnGet(query).ChartByNumber("C31"), ViewResult).ViewData.Model, ChartModel)
        Dim c32 = DirectCast(DirectCast(DatasetOnGet(query).ChartByNumber("C32"), ViewResult).ViewData.Model, ChartModel)

        ' The expected view names are in the order C30, C31, C32.
        Assert.Equal({"Charts/SGERComplianceHistory", "Charts/GHGIntensity", "Charts/GHGEmissionsHistory"}, {c30.ViewName, c31.ViewName, c32.ViewName})
        Assert.Equal({705, 365}, {c30.ChartWidth.Value, c30.ChartHeight.Value})
        Dim rows = ProjectRows(6)
        Dim sger = DirectCast(c30.Data, SGERComplianceSummary)
        Assert.Equal("Clearwater SAGD", sger.ProjectName)
        ' The summaries are sorted here, so only their per-year values are checked, not the order
        ' in which the provider returns them.
        Assert.Equal(rows.Select(Function(r) r.CreditsRequired), sger.Summaries.OrderBy(Function(s) s.Year).Select(Function(s) s.CreditsRequired))
        Dim intensity = DirectCast(c31.Data, EmissionsIntensityHistory)
        Assert.Equal("6", intensity.ProjectId)
        ' The expected intensity for each year is that year's Emissionsintensity multiplied by
        ' 1000.
        Assert.Equal(rows.Select(Function(r) r.Emissionsintensity * 1000), intensity.Intensities.OrderBy(Function(i) i.Year).Select(Function(i) i.Intensity))
        Dim emissions = DirectCast(c32.Data, GHGEmissionHistorySummary)
        ' YearlyValues is not sorted before the comparison, so the provider must already return
        ' the years in ascending order.
        Assert.Equal(rows.Select(Function(r) r.TotalGHGEmissions), emissions.YearlyValues.Select(Function(h) h.SGERTotal))
    End Sub

    ''' <summary>A Project request is answered as the ProjectId request (it used to come back empty).</summary>
    <Fact>
    Public Sub ComplianceAndIntensityOfAProjectAskedAsProject()
        ' The parameter is named "Project" rather than "ProjectId"; both providers must still find
        ' project 8.
        Dim byProject = DirectCast(New SGERComplianceProvider().GetData(Params("Project", "8")), SGERComplianceSummary)
        Dim intensity = DirectCast(New EmissionsIntensityProvider().GetData(Params("Project", "8")), EmissionsIntensityHistory)

        Dim rows = ProjectRows(8)
        Assert.Equal("Cold Lake CSS", byProject.ProjectName)
        Assert.Equal(rows.Select(Function(r) r.TotalCompliance), byProject.Summaries.OrderBy(Function(s) s.Year).Select(Function(s) s.TotalCompliance))
        Assert.Equal("Cold Lake CSS", intensity.ProjectName)
        ' For intensity, only the number of years is compared.
        Assert.Equal(rows.Count, intensity.Intensities.Count)
    End Sub

    <Fact>
    Public Sub EmissionHistoryOfTheFirstProjectReportingWhenNoneIsAsked()
        ' With no parameters at all, the provider chooses the project itself; the assertions pin
        ' which one it picks.
        Dim history = DirectCast(New GHGEmissionsHistoryProvider().GetData(Params()), GHGEmissionHistorySummary)

        ' Operators in order: Athabasca Ridge Mining Ltd. first, and its Ridge North Mine.
        Assert.Equal("1", history.ProjectId)
        Assert.Equal("Ridge North Mine", history.ProjectName)
        Dim rows = ProjectRows(1)
        ' Both the years and their order must match the ascending-year rows.
        Assert.Equal(rows.Select(Function(r) r.Year), history.YearlyValues.Select(Function(h) h.Year))
        Assert.Equal(rows.Select(Function(r) r.GHGFromProduction), history.YearlyValues.Select(Function(h) h.SGERProduction))

        ' Leismer Creek SAGD reports under SGRR: its totals without a split.
        Dim sgrr = DirectCast(New GHGEmissionsHistoryProvider().GetData(Params("ProjectId", "7")), GHGEmissionHistorySummary)
        Assert.Equal(ProjectRows(7).Select(Function(r) r.TotalGHGEmissions), sgrr.YearlyValues.Select(Function(h) h.SGRRTotal))
        ' For project 7, each year's total lands in SGRRTotal, and SGERTotal stays null for every
        ' year.
        Assert.All(sgrr.YearlyValues, Sub(h) Assert.Null(h.SGERTotal))
    End Sub

    <Fact>
    Public Sub TotalComplianceIsTheYearlySummariesInYearOrder()
        Dim totals = DirectCast(New TotalSGERComplianceProvider().GetData(Params()), List(Of ixdelia.osip.data.OilSandsApi.YearlySummary))

        ' ToList runs the query before OrderBy, so the sort happens in memory.
        Dim summaries = OilSands().YearlySummaries.ToList().OrderBy(Function(s) s.Year).ToList()
        Assert.Equal(summaries.Select(Function(s) s.Year), totals.Select(Function(t) t.Year))
        Assert.Equal(summaries.Select(Function(s) s.CreditsRequired), totals.Select(Function(t) t.CreditsRequired))
    End Sub

    <Fact>
    Public Sub ProjectFilterListsTheProjectsWithSgerOrSgrrFacilities()
        Dim filter = DirectCast(New GHGProjectFilterProvider().GetData(Params("ProjectId", "1")), GHGProjectFilter)

        ' The ids are sorted before comparing, so the provider may list projects in any order, but
        ' the set must be exactly these twelve.
        Assert.Equal({1, 2, 4, 6, 7, 8, 10, 11, 14, 15, 17, 51}, filter.Projects.Select(Function(p) p.ProjectId).OrderBy(Function(i) i))
    End Sub

    ''' <summary>Only the project's own facilities count: none when it has no SGER or SGRR id, not every facility.</summary>
    <Fact>
    Public Sub PollutantEmissionsSumTheProjectsOwnFacilities()
        Dim ridge = DirectCast(New ProjectGHGPollutantEmissionProvider().GetData(Params("ProjectId", "1")), List(Of ProjectEmission))
        Dim leismer = DirectCast(New ProjectGHGPollutantEmissionProvider().GetData(Params("ProjectId", "7")), List(Of ProjectEmission))
        ' Project 5 is the case with neither kind of facility id, for which the provider must
        ' return an empty list.
        Dim pierre = DirectCast(New ProjectGHGPollutantEmissionProvider().GetData(Params("ProjectId", "5")), List(Of ProjectEmission))

        ' Expand loads each facility's PollutantSummaries in the same request, so the SelectMany
        ' calls below have them to read.
        Dim facilities = New SG.SpecGasEntities(Setting("SpecifiedGasService")).Facilities.Expand("PollutantSummaries").ToList()
        Dim ofRidge = facilities.Where(Function(f) f.SGERID = "SGER-0001" OrElse f.SGERID = "SGER-0002").SelectMany(Function(f) f.PollutantSummaries).ToList()
        Dim ofLeismer = facilities.Where(Function(f) f.SGRRID = "SGRR-0009").SelectMany(Function(f) f.PollutantSummaries).ToList()
        ' Each distinct reporting year must give exactly one entry, compared in sorted order.
        Assert.Equal(ofRidge.Select(Function(s) s.ReportingYear).Distinct().OrderBy(Function(y) y), ridge.Select(Function(e) e.Year).OrderBy(Function(y) y))
        For Each e In ridge
            ' The expected total for a year is the sum of every pollutant's equivalent emissions
            ' for that year, converted to Decimal to match e.Total.
            Assert.Equal(CDec(ofRidge.Where(Function(s) s.ReportingYear = e.Year).Sum(Function(s) s.TotalEquivalentEmissions.Value)), e.Total.Value)
            ' Methane counts only the rows whose PollutantName is "Methane".
            Assert.Equal(CDec(ofRidge.Where(Function(s) s.ReportingYear = e.Year AndAlso s.PollutantName = "Methane").Sum(Function(s) s.TotalEquivalentEmissions.Value)), e.Methane.Value)
            Assert.Equal("Athabasca Ridge Mining Ltd.", e.CompanyName)
        Next
        ' For project 7, only the sum over all years is compared, not each year.
        Assert.Equal(CDec(ofLeismer.Sum(Function(s) s.TotalEquivalentEmissions.Value)), leismer.Sum(Function(e) e.Total.Value))
        Assert.Empty(pierre)
    End Sub

    <Fact>
    Public Sub SectorAndCountryEmissionsAreTheLatestYearOfTheEmbeddedFiles()
        Dim canada = DirectCast(New CanadaEmissionsBySectorProvider().GetData(Params()), EmissionsBySector)
        Dim alberta = DirectCast(New AlbertaEmissionsBySectorProvider().GetData(Params()), EmissionsBySector)
        Dim countries = DirectCast(New InternationalEmissionsProvider().GetData(Params()), EmissionsByCountry)

        ' Each file has a different latest year: 2011, 2011 and 2010.
        Assert.Equal({2011, 2011, 2010}, {canada.Year, alberta.Year, countries.Year})
        Assert.Equal(702D, canada.SectorValues.Sum(Function(s) s.Emissions))
        Assert.Equal(111D, alberta.SectorValues.First(Function(s) s.Sector = "Oil and Gas").Emissions)
        Assert.Equal(701D, countries.CountryEmissions.First(Function(c) c.Country = "Canada").Emissions)
    End Sub

    <Fact>
    Public Sub ProvincialEmissionsOfTheLatestYearEndWithTheirGrandTotal()
        Dim rows = DirectCast(New ProvincialGHGEmissionsProvider().GetData(Params()), List(Of ProvincialEmission))

        ' 14 rows: 13 jurisdiction rows followed by the grand-total row.
        Assert.Equal(14, rows.Count)
        Assert.All(rows, Sub(r) Assert.Equal(2010, r.Year))
        Dim total = rows.Last()
        Assert.Equal("GT", total.ProvinceAbbreviation)
        ' GetValueOrDefault counts a null total, such as the one checked on the last line, as
        ' zero. The grand total must equal the sum of the first 13 rows.
        Assert.Equal(rows.Take(13).Sum(Function(r) r.Total.GetValueOrDefault()), total.Total.Value)
        Assert.Equal(117840D, rows.First(Function(r) r.ProvinceAbbreviation = "AB").CarbonDioxide.Value)
        Assert.Null(rows.First(Function(r) r.ProvinceAbbreviation = "YT").Total)
    End Sub
End Class
