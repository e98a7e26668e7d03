Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

''' <summary>
''' The production, water use, licence and project dataset views of 001: each provider's
''' GetData with the parameters of the seed rows (stubs/data/metadata-views-production.sql), against
''' the stand-in server of tests/app.config (stubs/data/oilsands and waterallocations).
''' </summary>
Public Class ProductionDatasetTests

    ''' <summary>
    ''' The shared constructor runs before the class is first used, so KeepTestConfiguration is
    ''' applied before any provider call.
    ''' </summary>
    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    ''' <summary>
    ''' Yearly data must run to the year before the current one. This is computed from the clock
    ''' once, when the class initialises.
    ''' </summary>
    Private Shared ReadOnly LastYear As Integer = Now.Year - 1


    <Fact>
    Public Sub ProjectFilterOfTheWaterUseSetLeadsWithTheGroupsAndSelectsTheOneAsked()
        ' Parameters go as name, value pairs. With ProjectSet WaterUse the list leads with four
        ' negative group ids, -1 to -4, before the projects, and ProjectId -2 selects the group
        ' named Mines.
        Dim list = DirectCast(New SingleProjectFilterProvider().GetData(Params("ProjectSet", "WaterUse", "ProjectId", "-2")), ValueList(Of ConsolidatedProject))
        Dim production = DirectCast(New SingleProjectFilterProvider().GetData(Params("ProjectSet", "production", "ProjectId", "17")), ValueList(Of ConsolidatedProject))

        Assert.Equal({-1, -2, -3, -4}, list.Items.Take(4).Select(Function(p) p.Id))
        Assert.Equal("Mines", list.SelectedValue.Name)
        ' Project ids after the groups are sorted before comparing, so only membership is checked,
        ' not their list order.
        Assert.Equal({1, 2, 4, 6, 7, 8, 11, 14, 15, 17}, list.Items.Skip(4).Select(Function(p) p.Id).OrderBy(Function(i) i))
        ' The production set holds 11 entries, and with no ProjectSet the list holds 19, with
        ' ProjectId 3 still selectable there.
        Assert.Equal(11, production.Items.Count)
        Assert.Equal("Scotford Heights Upgrader", production.SelectedValue.Name)
        Assert.Equal("Boreal Crest Energy Corp.", production.SelectedValue.Operator)
        Dim all = DirectCast(New SingleProjectFilterProvider().GetData(Params("ProjectId", "3")), ValueList(Of ConsolidatedProject))
        Assert.Equal(19, all.Items.Count)
        Assert.Equal("Crest Lake Mine", all.SelectedValue.Name)
    End Sub

    <Fact>
    Public Sub OperatorFilterListsEachOperatorOnce()
        Dim list = DirectCast(New OperatorFilterProvider().GetData(Params("Operator", "Boreal Crest Energy Corp.")), ValueList(Of String))

        Assert.Equal(6, list.Items.Count)
        ' Comparing with the Distinct count proves an operator with several projects is listed
        ' once.
        Assert.Equal(list.Items.Distinct().Count(), list.Items.Count)
        Assert.Equal("Boreal Crest Energy Corp.", list.SelectedValue)
    End Sub

    <Fact>
    Public Sub WaterUseHistoryOfAProjectOfSeveralAndOfTheMines()
        ' Three ways of asking: one ProjectId, the Project name repeated for several projects, and
        ' the group id -2 for the mines.
        Dim one = DirectCast(New OperatorWaterUseHistoryProvider().GetData(Params("ProjectId", "1")), OperatorWaterUseHistory)
        Dim two = DirectCast(New OperatorWaterUseHistoryProvider().GetData(Params("Project", "1", "Project", "2")), OperatorWaterUseHistory)
        Dim mines = DirectCast(New OperatorWaterUseHistoryProvider().GetData(Params("ProjectId", "-2")), OperatorWaterUseHistory)

        ' ProjectRows gives the expected yearly rows of a project, and its last row is taken as
        ' last year's.
        Dim rows1 = ProjectRows(1), rows2 = ProjectRows(2)
        Assert.Equal("Athabasca Ridge Mining Ltd. - Ridge North Mine", one.OperatorName)
        Assert.Equal(rows1.Select(Function(r) r.FreshWaterUse), one.WaterUseHistory.Select(Function(h) h.FreshWaterUse))
        Assert.Equal(LastYear, one.WaterUseHistory.Last().Year)
        ' For two projects the history is the year-by-year sum. Zip pairs the rows of projects 1
        ' and 2 by position, so both must cover the same years in the same order.
        Assert.Equal(rows1.Zip(rows2, Function(a, b) a.FreshWaterUse + b.FreshWaterUse), two.WaterUseHistory.Select(Function(h) h.FreshWaterUse))
        ' With several projects of one operator, the name is the operator alone, without the
        ' project suffix used for a single project.
        Assert.Equal("Athabasca Ridge Mining Ltd.", two.OperatorName)
        Assert.Equal("All Mines", mines.OperatorName)
        ' The mines group's last year equals projects 1, 2 and 4 summed, so project 4 counts
        ' toward the mines.
        Assert.Equal(rows1.Last().FreshWaterUse + rows2.Last().FreshWaterUse + ProjectRows(4).Last().FreshWaterUse, mines.WaterUseHistory.Last().FreshWaterUse)
    End Sub

    <Fact>
    Public Sub WaterUsePerBarrelOfAProjectByIdAndByProject()
        Dim byId = DirectCast(New WaterUsePerOilProducedProvider().GetData(Params("ProjectId", "17")), WaterUseIntensityHistory)
        ' ProjectId and Project name the same project 17 two ways, giving the same yearly
        ' intensities but different ProjectName formats.
        Dim byProject = DirectCast(New WaterUsePerOilProducedProvider().GetData(Params("Project", "17")), WaterUseIntensityHistory)

        Dim rows = ProjectRows(17)
        Assert.Equal("Boreal Crest Energy Corp. - Scotford Heights Upgrader", byId.ProjectName)
        Assert.Equal("Synthetic Crude Oil", byId.Production)
        Assert.True(byId.FrothTreatment)
        ' Expected values come straight from the rows' FreshWaterUseIntensity and are compared in
        ' year order, so the provider's own ordering is not relied on.
        Assert.Equal(rows.Select(Function(r) r.FreshWaterUseIntensity.Value), byId.Values.OrderBy(Function(v) v.Year).Select(Function(v) v.WaterUsedPerBarrelProduced))
        ' The first year is cross-checked as fresh water use divided by production, to two decimal
        ' places; use 1200 over production 600 would give 2.00.
        Assert.Equal(rows.First().FreshWaterUse.Value / rows.First().Production, byId.Values.OrderBy(Function(v) v.Year).First().WaterUsedPerBarrelProduced, 2)
        Assert.Equal(byId.Values.OrderBy(Function(v) v.Year).Select(Function(v) v.WaterUsedPerBarrelProduced), byProject.Values.OrderBy(Function(v) v.Year).Select(Function(v) v.WaterUsedPerBarrelProduced))
        Assert.Equal("Boreal Crest Energy Corp. Scotford Heights Upgrader (Scotford Heights Upgrader)", byProject.ProjectName)
    End Sub

    <Fact>
    Public Sub WaterUsePerBarrelFilterKeepsTheProjectsChosen()
        ' Grouping Project with two Project values still lists all 19 projects but keeps only 6
        ' and 7 selected, in the order posted.
        Dim filter = DirectCast(New WaterUsePerOilProducedFilterProvider().GetData(Params("Grouping", "Project", "Project", "6", "Project", "7")), WaterUsePerOilProducedFilter)
        Dim mines = DirectCast(New WaterUsePerOilProducedFilterProvider().GetData(Params("Grouping", "Mines")), WaterUsePerOilProducedFilter)

        Assert.Equal(19, filter.Projects.Count)
        Assert.Equal({6, 7}, filter.SelectedProjects)
        Assert.Equal("Mines", mines.Grouping)
        ' A group grouping selects no individual project.
        Assert.Empty(mines.SelectedProjects)
    End Sub

    <Fact>
    Public Sub ProductionHistoryOfTheProjectAskedOrOfTheFirst()
        Dim scotford = DirectCast(New YearlyProductionHistoryProvider().GetData(Params("ProjectId", "17")), ProductionHistory)
        Dim none = DirectCast(New YearlyProductionHistoryProvider().GetData(Params("ProjectId", "3")), ProductionHistory)
        ' Project 17 has production, project 3 has none, and no parameter at all falls back to the
        ' first project.
        Dim first = DirectCast(New YearlyProductionHistoryProvider().GetData(Params()), ProductionHistory)

        Assert.Equal("Boreal Crest Energy Corp. Scotford Heights Upgrader", scotford.ProjectName)
        Assert.True(scotford.FrothTreatment)
        Assert.Equal(ProjectRows(17).Select(Function(r) CType(r.Production, Decimal?)), scotford.ProductionData.OrderBy(Function(p) p.Year).Select(Function(p) p.ProductionValue))
        ' A project without production rows yields a history with no ProjectId. The direct query
        ' shows that the emptiness comes from the data.
        Assert.Null(none.ProjectId)
        Assert.Empty(New Data.DataQueries().GetProjectProductionById(3))
        ' The fallback is project 1, with its id held as a string, carrying six yearly points.
        Assert.Equal("1", first.ProjectId)
        Assert.Equal(6, first.ProductionData.Count)
    End Sub

    <Fact>
    Public Sub TotalProductionByYearWithTheFrothTreatmentNote()
        Dim totals = DirectCast(New YearlyTotalProductionProvider().GetData(Params()), YearlyProductionTotals)

        Assert.Equal(6, totals.ProductionData.Count)
        Assert.Equal(LastYear.ToString(), totals.ProductionData.Last().Year)
        ' If(s.TotalBitumen, 0D) counts a missing bitumen total as zero, so last year's mining
        ' total is the plain sum over that year's project summaries.
        Dim mining = OilSands().YearlySummariesByProject.Where(Function(s) s.Year = LastYear).ToList().Sum(Function(s) If(s.TotalBitumen, 0D))
        Assert.Equal(mining, totals.ProductionData.Last().TotalMiningBitumenM3)
        Assert.Contains("Scotford Heights Upgrader", totals.FrothTreatmentProjectNames)
    End Sub

    <Fact>
    Public Sub WaterLicencesOfActiveAndApprovedProjects()
        ' Every licence returned has status Active or Approved, and Muskeg Flats Mine has no entry
        ' at all.
        Dim licences = DirectCast(New WaterActLicensesProvider().GetData(Params()), List(Of ProjectWaterLicenseLink))

        Assert.NotEmpty(licences)
        Assert.All(licences, Sub(l) Assert.Contains(l.Status, {"Active", "Approved"}))
        Assert.Contains(licences, Function(l) l.LicenseNumber = "31003-00-00" AndAlso l.ProjectName = "Ridge South Mine")
        Assert.DoesNotContain(licences, Function(l) l.ProjectName = "Muskeg Flats Mine")
    End Sub

    <Fact>
    Public Sub ProjectListingGivesEveryProjectWithItsLatestYear()
        ' Each of the 19 projects takes its totals from its latest yearly row only, not a sum
        ' across years.
        Dim projects = DirectCast(New ProjectListingProvider().GetData(Params()), List(Of ProjectInformation))

        Assert.Equal(19, projects.Count)
        Dim ridge = projects.Single(Function(p) p.ID = 2)
        Dim latest = ProjectRows(2).Last()
        Assert.Equal("Ridge South Mine", ridge.Name)
        ' A project with two operators joins them with '/' here, whereas GetProjectName in the
        ' module tests joins them with ', '.
        Assert.Equal("Athabasca Ridge Mining Ltd./Northern Muskeg Oil Ltd.", ridge.Operator)
        Assert.Equal("Oil Sands Mine", ridge.Type)
        ' Decimal and nullable values of the latest row are converted to Double to match the
        ' listing's totals.
        Assert.Equal(CDbl(latest.Production), ridge.TotalProduction)
        Assert.Equal(CDbl(latest.FreshWaterUse.Value), ridge.TotalWaterUsed)
        Assert.Equal(CDbl(latest.TotalGHGEmissions.Value), ridge.TotalGHGEmissions)
        ' A project without production rows stays in the listing with 0 rather than being dropped.
        Assert.Equal(0, projects.Single(Function(p) p.ID = 3).TotalProduction)
    End Sub

    <Fact>
    Public Sub WaterAllocationAndUseOfTheMinesByYear()
        Dim rows = DirectCast(New YearlyWaterAllocationAndUseProvider().GetData(Params()), List(Of YearlyWaterAllocationAndUse))

        ' Ridge North Mine has six yearly rows ending last year, and its last-year use must equal
        ' that project's fresh water use.
        Dim ridgeNorth = rows.Where(Function(r) r.Project = "Ridge North Mine").ToList()
        Assert.Equal(6, ridgeNorth.Count)
        Assert.Equal(LastYear, ridgeNorth.Max(Function(r) r.Year))
        Dim use = ProjectRows(1).Single(Function(s) s.Year = LastYear).FreshWaterUse.Value
        Assert.Equal(use, ridgeNorth.Single(Function(r) r.Year = LastYear).UseValue)
        ' Allocation is only checked to lie strictly within a factor of two of use each year; a
        ' use of 100 needs an allocation between 50 and 200.
        Assert.All(ridgeNorth, Sub(r) Assert.True(r.AllocatedValue > r.UseValue / 2 AndAlso r.AllocatedValue < r.UseValue * 2))
    End Sub
End Class
