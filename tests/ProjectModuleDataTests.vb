Imports ixdelia.osip.lightboxserver
Imports ixdelia.osip.lightboxserver.areas.moduledata.controllers
Imports OS = ixdelia.osip.data.OilSandsApi

''' <summary>
''' The 002 jobs on the OData v1-3 services (oil sands API, enforcements, land reclamation), run
''' through the controllers against the stand-in server of tests/app.config and its data under
''' stubs/data/oilsands, enforcements and landreclamation. Yearly data runs to last year.
''' </summary>
Public Class ProjectModuleDataTests

    ''' <summary>
    ''' The value is read once when the class loads, and the yearly data must end at that year.
    ''' </summary>
    Private Shared ReadOnly LastYear As Integer = DateTime.Now.Year - 1

    <Fact>
    Public Sub AllProjectsAreTheShownOnesInIdentifierOrderWithPhasesAndLinks()
        ' GetAllProjects returns 17 projects, not the 19 seen elsewhere, and the named upgrader is
        ' among those left out.
        Dim projects = DirectCast(New ProjectsController().GetAllProjects().Data, IEnumerable(Of OS.Project)).ToList()

        Assert.Equal(17, projects.Count)
        Assert.DoesNotContain(projects, Function(p) p.Name = "Fort Hills Upgrader")
        ' The list must already be in ProjectIdentifier order.
        Assert.Equal(projects.OrderBy(Function(p) p.ProjectIdentifier).Select(Function(p) p.ProjectId), projects.Select(Function(p) p.ProjectId))
        Dim ridge = projects.First()
        Assert.Equal("Ridge North Mine", ridge.Name)
        ' Data links exist at both levels: the project carries the security fund grouping link,
        ' and its first phase carries the land project name link.
        Assert.Equal(2, ridge.Phases.Count)
        Assert.Contains(ridge.DataLinks, Function(l) l.LinkType = "Reclamation Security Fund Grouping")
        Assert.Contains(ridge.Phases(0).DataLinks, Function(l) l.LinkType = "Land Project Name")
    End Sub

    <Fact>
    Public Sub ProjectInfoTakesLastYearsProductionAndTheLinksOfItsPhases()
        ' Barrels are last year's production times 6.2898, rounded to two places, so a production
        ' of 1000 gives 6289.8.
        Dim info = DirectCast(New ProjectsController().GetProjectInfo(1).Data, ProjectInfo)

        Assert.Equal({"Ridge North Mine"}, info.ProjectNames)
        Assert.Equal(LastYear, info.CurrentProductionYear)
        Dim production = info.YearlySummaries.Single(Function(s) s.Year = LastYear).Production
        Assert.Equal(Math.Round(production * 6.2898D, 2), CDec(info.Barrels))
        Assert.True(info.HasNPRI)
        Assert.Equal(2, info.NPRILinks.Count)
        Assert.DoesNotContain(info.WaterActLicenseLinks, Function(l) l.FullNumber = "00030999")
        Assert.Equal("Ridge North Mine", info.LandReclamationValue.Name)
        Assert.Equal(LastYear, info.LandReclamationValue.Year)
        ' There is one status sentence per phase, in phase order, each giving the phase name and
        ' its start year.
        Assert.Equal({"Ridge North Mine Phase 1 operating since 2003.", "Ridge North Mine Expansion operating since 2011."}, info.PhaseStatuses)
    End Sub

    <Fact>
    Public Sub ProjectWaterInfoIsTheLatestSummaryWithFreshWaterIntensity()
        ' Project 6 is in situ, and its water info takes the latest summary year, which must be
        ' last year.
        Dim info = DirectCast(New ProjectsController().GetProjectWaterInfo(6).Data, ProjectInfo)

        Assert.Equal("Clearwater Thermal Resources Ltd.", info.OperatorName)
        Assert.Equal(LastYear, info.WaterQualityValue.WaterUseFreshYear)
        Assert.True(info.WaterQualityValue.WaterUseFresh > 0)
        Assert.True(info.IsInSitu)
    End Sub

    <Fact>
    Public Sub ProjectStatusesGroupEveryShownProjectByTypeAndStatus()
        ' There is one status per shown project. StatusGroup joins type and status with a hyphen,
        ' as in OilSandsMine-Active for project 1.
        Dim statuses = DirectCast(New ProjectsController().GetProjectStatuses().Data, IEnumerable).Cast(Of ProjectStatus)().ToList()

        Assert.Equal(17, statuses.Count)
        Assert.Equal("OilSandsMine-Active", statuses.Single(Function(s) s.ApiId = 1).StatusGroup)
        Assert.Equal("OilSandsMine-Proposed", statuses.Single(Function(s) s.ApiId = 5).StatusGroup)
        Assert.Equal("InSitu-Inactive", statuses.Single(Function(s) s.ApiId = 10).StatusGroup)
        Assert.Equal("Upgrader-Inactive", statuses.Single(Function(s) s.ApiId = 16).StatusGroup)
    End Sub

    <Fact>
    Public Sub ApprovalLinksArePaddedDeduplicatedAndDropExpiredOnes()
        ' Numbers come back eight characters long with leading zeros and without duplicates, and
        ' expired entries such as 00030999 are dropped.
        Dim links = DirectCast(New ProjectsController().GetApprovalLinks(1).Data, ApprovalLinks)

        Assert.Equal({"00031001", "00031002"}, links.WaterActLicenseLinks.Select(Function(l) l.FullNumber))
        Assert.Equal({"00021001", "00021002"}, links.EPEAApprovalLink.Select(Function(l) l.FullNumber))
        Assert.Equal({"A1500101"}, links.AERLinks.Select(Function(l) l.FullNumber))
        ' One complete EIA link and no in-progress ones.
        Assert.Single(links.CompleteEIALinks)
        Assert.Empty(links.InprogressEIALinks)
    End Sub

    <Fact>
    Public Sub ProjectNameLooksUpOperatorsExceptForTheAllProjectsId()
        ' Project 2's two operators are joined with ', '.
        Dim named = DirectCast(New ProjectsController().GetProjectName(2).Data, ProjectInfo)
        Assert.Equal("Athabasca Ridge Mining Ltd., Northern Muskeg Oil Ltd.", named.OperatorName)
        Assert.Equal({"Ridge South Mine"}, named.ProjectNames)

        ' 999999 is taken as the all-projects id, so neither names nor an operator are looked up.
        Dim all = DirectCast(New ProjectsController().GetProjectName(999999).Data, ProjectInfo)
        Assert.Empty(all.ProjectNames)
        Assert.Null(all.OperatorName)
    End Sub

    <Fact>
    Public Sub AllProjectInfoObjectsCoverEveryProjectWithItsSecurityFund()
        ' Unlike GetAllProjects, this covers all 19 projects.
        Dim infos = DirectCast(New ProjectsController().GetAllProjectInfoObjects().Data, IEnumerable).Cast(Of ProjectInfo)().ToList()

        Assert.Equal(19, infos.Count)
        Dim south = infos.Single(Function(i) i.ProjectId = 2)
        Assert.Equal("Ridge South Mine", south.LandReclamationValue.Name)
        ' The projects sharing a security fund are named together, joined with ' and '.
        Assert.Equal("Ridge North Mine and Ridge South Mine", south.LandReclamationValue.SecurityFundGroupProjects)
        ' The group's fund: 2500 dollars a hectare of both mines' footprints (18500 + 9200) for six years, in millions.
        Assert.Equal(415.5, south.LandReclamationValue.SecurityWithheld)
    End Sub

    <Fact>
    Public Sub EnforcementTypesOfACompanyIncludeItsUnclassifiedEnforcement()
        ' The unclassified enforcement shows up as Nothing, ahead of the two named types.
        Dim types = DirectCast(New ProjectsController().GetEnforcementTypes("Athabasca Ridge Mining Ltd.").Data, List(Of String))

        ' Only the two enforcements in the oil sands municipalities count; the newer has no classification.
        Assert.Equal({Nothing, "Administrative Penalty", "Environmental Protection Order"}, types)
    End Sub

    <Fact>
    Public Sub AllEnforcementTypesTellWhichPartiesHaveAClassification()
        ' Data is a List(Of Object) read by late binding through accountableParty and
        ' hasClassification, so a renamed property fails only at run time.
        Dim parties = DirectCast(New ProjectsController().GetAllEnforcementTypes().Data, List(Of Object))
        Dim has = parties.ToDictionary(Function(p) CStr(p.accountableParty), Function(p) CBool(p.hasClassification))

        Assert.Equal(7, has.Count)
        Assert.True(has("Boreal Crest Energy Corp."))
        Assert.True(has("Cold Lake Heavy Oil Company"))
        ' A party with no counted enforcement is absent from the dictionary rather than present
        ' with False.
        Assert.False(has.ContainsKey("City of Calgary"))
    End Sub

    <Fact>
    Public Sub ClimateChangeProjectsAreTheActiveShownOnes()
        ' Ids are sorted before comparing, so only membership is checked.
        Dim projects = DirectCast(New ClimateChangeController().GetProjects().Data, IEnumerable).Cast(Of ProjectType)().ToList()
        Assert.Equal({1, 2, 6, 7, 8, 11, 14, 15, 17}, projects.Select(Function(p) p.ProjectId).OrderBy(Function(i) i))
        Assert.True(projects.Single(Function(p) p.ProjectId = 6).IsCogen)

        ' The closed Muskeg Flats Mine (4) still has emissions but only active projects are listed.
        Dim emitting = DirectCast(New ClimateChangeController().GetEmissionsProjects().Data, IEnumerable).Cast(Of ProjectType)().ToList()
        ' Both climate lists hold the same nine projects, and project 11 carries IsIU while
        ' project 6 carries IsCogen.
        Assert.Equal({1, 2, 6, 7, 8, 11, 14, 15, 17}, emitting.Select(Function(p) p.ProjectId).OrderBy(Function(i) i))
        Assert.True(emitting.Single(Function(p) p.ProjectId = 11).IsIU)
    End Sub

    <Fact>
    Public Sub ProjectEmissionsAreLastYearsSummary()
        ' Project 1's emissions are last year's, under the regulated-operator status.
        Dim info = DirectCast(New ClimateChangeController().GetProjectEmissionsInfo(1).Data, GHGEmissionsInfo)
        Assert.Equal(LastYear, info.DataYear)
        Assert.True(info.TonnesTotalGHG > 0)
        Assert.Equal(EmissionsFacilityType.RegulatedOperator, info.EmissionsReportingStatus)
        ' The status lookup maps the text 'Pre_Production Facility' to NotReporting.
        Assert.Equal(EmissionsFacilityType.NotReporting, New ClimateChangeController().GetEmissionsReportingStatus("Pre_Production Facility"))

        ' Project 7 has exactly one SGRR id and a positive intensity.
        Dim intensity = DirectCast(New ClimateChangeController().GetProjectEmissionsIntensityInfo(7).Data, GHGEmissionsInfo)
        Assert.Equal({"SGRR-0009"}, intensity.SGRRIDs)
        Assert.True(intensity.EmissionsIntensityTonnesPerBarrel > 0)

        Dim all = DirectCast(New ClimateChangeController().GetAllProjectEmissionsIntensityInfo().Data, IEnumerable).Cast(Of GHGEmissionsInfo)().ToList()
        ' As with GetAllProjectInfoObjects, there is one entry per project, 19 in all.
        Assert.Equal(19, all.Count)
    End Sub

    <Fact>
    Public Sub MostRecentReclamationOfAGroupedMine()
        ' Only the most recent year is returned, so Values holds one entry, and for a grouped mine
        ' that entry names both mines of its security fund group.
        Dim project = DirectCast(New LandReclamationController().GetMostRecentReclamationData(2).Data, LandReclamationProject)

        Assert.Equal("Ridge South Mine", project.Name)
        Dim value = project.Values.Single()
        Assert.Equal(LastYear, value.Year)
        Assert.Equal(LastYear, value.SecurityWithheldYear)
        Assert.Equal("Ridge North Mine and Ridge South Mine", value.SecurityFundGroupProjects)
        Assert.True(value.Disturbed > 0 AndAlso value.Reclaimed > 0)
    End Sub

End Class
