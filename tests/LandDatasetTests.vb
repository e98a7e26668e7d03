Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports LR = CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing

''' <summary>
''' The land reclamation and enforcement dataset views of 001: each provider's GetData
''' with the parameters of the seed rows (stubs/data/metadata-views-land.sql), against the
''' stand-in server of tests/app.config (stubs/data/landreclamation and enforcements).
''' </summary>
Public Class LandDatasetTests

    Shared Sub New()
        ' Runs once, before the first test of the class, so the configuration is fixed before any
        ' provider reaches HttpRuntime.Cache.
        KeepTestConfiguration()
    End Sub

    ''' <summary>The numbers 002's land impacts lightbox embeds, with its Unit, Width and Height.</summary>
    <Fact>
    Public Sub LightboxNumbersGiveTheLandImpactViewsInTheUnitAndSizeAsked()
        ' Uses the same query that LightboxTests expects the land impacts page to put in its GD8,
        ' GD9, C17 and C18 URLs.
        Const query = "Unit=2&Width=705&Height=370"
        For Each number In {"GD8", "GD9"}
            Dim grid = DirectCast(DirectCast(DatasetOnGet(query).GridByNumber(number), ViewResult).ViewData.Model, GridModel)
            Assert.Equal(If(number = "GD8", "Grids/CurrentReclamationSummary", "Grids/YearlyOilSandsImpactSummary"), grid.ViewName)
            ' Unit=2 must come through as KmSquared on both the grids and the charts.
            Assert.Equal(LandReclamationUnits.KmSquared, CType(grid.Data.Unit, LandReclamationUnits))
            ' Grids keep Width as the string parameter from the query, whereas the charts below
            ' parse it into ChartWidth.
            Assert.Equal("705", grid.Parameters.GetParameter("Width").Value)
        Next
        For Each number In {"C17", "C18"}
            Dim chart = DirectCast(DirectCast(DatasetOnGet(query).ChartByNumber(number), ViewResult).ViewData.Model, ChartModel)
            Assert.Equal(If(number = "C17", "Charts/CurrentReclamationSummary", "Charts/YearlyOilSandsImpactSummary"), chart.ViewName)
            Assert.Equal(LandReclamationUnits.KmSquared, CType(chart.Data.Unit, LandReclamationUnits))
            Assert.Equal({705, 370}, {chart.ChartWidth.Value, chart.ChartHeight.Value})
        Next
    End Sub

    Private Shared Function Summaries() As List(Of LR.ReclamationSummary)
        ' A new client on each call; ToList runs the query, so every call fetches all summaries.
        Return New LR.LandReclamationEntities(New Uri(System.Configuration.ConfigurationManager.AppSettings("landReclamationDataService"))).ReclamationSummaries.ToList()
    End Function

    <Fact>
    Public Sub CurrentSummaryIsTheLatestYearOfEachProjectInTheUnitAsked()
        ' With no Unit parameter the provider uses hectares; Unit "2" selects square kilometres.
        Dim hectares = DirectCast(New CurrentReclamationSummaryDataProvider().GetData(Params()), CurrentReclamationSummary)
        Dim km2 = DirectCast(New CurrentReclamationSummaryDataProvider().GetData(Params("Unit", "2")), CurrentReclamationSummary)

        ' Every project's record must come from the latest report year across all the summaries.
        Dim latest = Summaries().Max(Function(s) s.ReportYear)
        Assert.Equal(LandReclamationUnits.Hectares, hectares.Unit)
        Assert.Equal(LandReclamationUnits.KmSquared, km2.Unit)
        Assert.Equal({"Long Lake Mine Lease", "Muskeg Flats Mine", "Ridge North Mine", "Ridge South Mine"}, hectares.Records.Select(Function(r) r.ProjectName))
        Assert.All(hectares.Records, Sub(r) Assert.Equal(latest, r.ReportYear))
        For i = 0 To 3
            ' One hectare is 0.01 km², so for example 250 ha must come out as 2.5 km², compared to
            ' 6 decimal places; records are matched by position in the order checked above.
            Assert.Equal(hectares.Records(i).TotalFootprint.Value * 0.01D, km2.Records(i).TotalFootprint.Value, 6)
            Assert.Equal(hectares.Records(i).Certified.Value * 0.01D, km2.Records(i).Certified.Value, 6)
        Next
    End Sub

    <Fact>
    Public Sub YearlyImpactSumsTheProjectsOfEachYearInTheUnitAsked()
        ' Unit "3" selects acres.
        Dim acres = DirectCast(New YearlyOilSandsImpactSummaryDataProvider().GetData(Params("Unit", "3")), YearlyCurrentReclamationSummary)

        Dim rows = Summaries()
        Assert.Equal(LandReclamationUnits.Acres, acres.Unit)
        Assert.Equal(rows.Select(Function(r) r.ReportYear).Distinct().Count(), acres.Records.Count)
        For Each y In acres.Records
            Dim hectares = rows.Where(Function(r) r.ReportYear = y.ReportYear).Sum(Function(r) r.TotalFootprint.Value)
            ' A year's acres are that year's summed hectares times 2.47105381, to 4 decimals; for
            ' example, 100 ha gives 247.105381 acres.
            Assert.Equal(hectares * 2.47105381D, y.TotalFootprint.Value, 4)
        Next
    End Sub

    <Fact>
    Public Sub HistoricalSummaryAndItsYearlyTotals()
        Dim history = DirectCast(New HistoricalRecSummaryDataProvider().GetData(Params()), List(Of LR.HistoricalReclamationSummary))
        Dim yearly = DirectCast(New YearlyHistoricalRecSummaryDataProvider().GetData(Params()), List(Of YearlyHistoricalReclamationSummary))

        Assert.NotEmpty(history)
        Assert.All(history, Sub(h) Assert.True(h.ReportYear >= 1987 AndAlso h.Disturbed > 0))
        ' The yearly list must already be in ascending year order.
        Assert.Equal(yearly.Select(Function(y) y.ReportYear).OrderBy(Function(y) y), yearly.Select(Function(y) y.ReportYear))
        For Each y In yearly
            ' Each year's reclaimed figure is the sum over that year's historical rows.
            Assert.Equal(history.Where(Function(h) h.ReportYear = y.ReportYear).Sum(Function(h) h.Reclaimed), y.Reclaimed)
        Next
    End Sub

    <Fact>
    Public Sub PermanentReclamationByProjectAndByAgeAndYear()
        Dim recs = DirectCast(New PermanentReclamationProvider().GetData(Params()), List(Of PermanentReclamation))
        Dim yearly = DirectCast(New YearlyPermanentReclamationProvider().GetData(Params()), List(Of YearlyPermanentReclamation))

        ' The provider must give one entry for every reclamation summary row, already in ascending
        ' year order.
        Assert.Equal(Summaries().Count, recs.Count)
        Assert.Equal(recs.Select(Function(r) r.Year).OrderBy(Function(y) y), recs.Select(Function(r) r.Year))
        Assert.Equal(recs.Select(Function(r) r.Year).Distinct().Count(), yearly.Count)
        For Each y In yearly
            ' There is one yearly entry per distinct year, and each must equal the sum over the
            ' records with its year and its age.
            Assert.Equal(recs.Where(Function(r) r.Year = y.Year AndAlso r.Age = y.Age).Sum(Function(r) r.PermanentReclamation.Value), y.PermanentReclamation)
        Next
    End Sub

    <Fact>
    Public Sub SecurityFundContributionsCarryTheirProjectGroup()
        Dim funds = DirectCast(New CumulativeSecurityFundContributionsProvider().GetData(Params()), List(Of LR.CumulativeSecurityFundContribution))

        ' The names are made distinct and sorted, so the test checks only which groups appear.
        Assert.Equal({"Long Lake Mine Lease", "Muskeg Flats Mine", "Ridge Mines Group"}, funds.Select(Function(f) f.ProjectGroup.ProjectGroupName).Distinct().OrderBy(Function(n) n))
    End Sub

    ''' <summary>
    ''' The oil sands area is the municipality codes of DataQueries on either municipality field: the
    ''' Calgary-only action of stubs/data/enforcements is left out, the Calgary one near MD135 kept.
    ''' </summary>
    <Fact>
    Public Sub EnforcementsOfTheOilSandsAreaAndOfOneParty()
        ' With no parameters the provider returns the whole area; a PartyName parameter narrows it
        ' to one party.
        Dim area = DirectCast(New PartyEnforcementsProvider().GetData(Params()), List(Of EnforcementAction))
        Dim party = DirectCast(New PartyEnforcementsProvider().GetData(Params("PartyName", "Athabasca Ridge Mining Ltd.")), List(Of EnforcementAction))

        Assert.Equal(13, area.Count)
        ' The area excludes the 2016 action of the party named here.
        Assert.DoesNotContain(area, Function(e) e.AccountableParty = "Peace Valley Upgrading Inc." AndAlso e.Date.Year = 2016)
        ' The actions must be listed newest first.
        Assert.Equal(area.Select(Function(e) e.Date).OrderByDescending(Function(d) d), area.Select(Function(e) e.Date))
        Assert.Equal({New Date(2023, 8, 2), New Date(2021, 12, 31), New Date(2019, 12, 31)}, party.Select(Function(e) e.Date))
        ' The first action has no classification, so its ClassificationType is Nothing.
        Assert.Equal({Nothing, "Administrative Penalty", "Environmental Protection Order"}, party.Select(Function(e) e.ClassificationType))
        Assert.Equal(45000D, party(1).Penalty)
    End Sub
End Class
