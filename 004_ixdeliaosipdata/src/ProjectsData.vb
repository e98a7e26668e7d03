' Reads oil sands projects, their phases, approval and link collections, and yearly summaries from
' a WCF Data Services endpoint whose root URI comes from the oilSandsApiDataService app setting.
' Every public method calls GetContext for a fresh context, builds a LINQ query with Expand paths
' so related collections arrive in the same response, and returns the deferred query, an in-memory
' list, or the first match (Nothing when none). Some methods filter on the service. Others pull
' rows to the client first with ToList or AsEnumerable and then filter and sort in memory. No
' state is kept between calls apart from the configuration setting.
Imports ixdelia.osip.data.OilSandsApi
Imports System.Configuration
Imports System.Data.Services.Client


Public Class ProjectsData
    Inherits OSIPData


    ''' <summary>
    ''' The setting is read on every call and each method gets its own context, so no entities are
    ''' tracked across methods. If the key is missing, New Uri receives Nothing and throws.
    ''' </summary>
    Private Function GetContext() As OilSands_Entities
        Return New OilSands_Entities(New Uri(ConfigurationManager.AppSettings("oilSandsApiDataService")))
    End Function

    ''' <summary>
    ''' The Expand paths load phases and their EPEA approvals in one request, so the loops read
    ''' collections that are already filled. The result is empty when no project has this id. For
    ''' example, two phases holding 3 and 2 approvals give a list of 5 in phase order, with no
    ''' de-duplication.
    ''' </summary>
    Public Function GetEPEAApprovals(id As Integer) As IEnumerable(Of PhaseDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("Phases").Expand("Phases/EPEAApprovals")
                        Where a.ProjectId = id).AsEnumerable

        'project may have more than one phase so combine the approvals for each phase into a list and return all
        Dim epeas As New List(Of PhaseDataLink)
        For Each project In projects
            For Each s As Phase In project.Phases
                epeas.AddRange(s.EPEAApprovals)
            Next
        Next

        Return epeas

    End Function

    Public Enum ProjectType
        Mine
        InSitu
        Upgrader
    End Enum

    ''' <summary>
    ''' The filter and sort run on the service. The returned query is deferred, so each enumeration
    ''' by the caller sends a new request.
    ''' </summary>
    Public Function GetProjects() As IEnumerable(Of Project)

        'get all data 
        Dim projects = From p In GetContext.Projects.Expand("Phases").Expand("Operators").Expand("DataLinks").Expand("Phases/DataLinks")
                        Where p.IsShownOnMap = True
                        Order By p.ProjectIdentifier

        Return projects.AsEnumerable
    End Function

    ''' <summary>
    ''' The filter reaches through the expanded Project navigation. Expanding Project/Operators lets
    ''' callers read phase.Project.Operators without another call.
    ''' </summary>
    Public Function GetPhases() As IEnumerable(Of Phase)

        'get all data 
        Dim projects = From p In GetContext.Phases.Expand("Project").Expand("Project/Operators")
                        Where p.Project.IsShownOnMap = True


        Return projects.AsEnumerable
    End Function


    ''' <summary>
    ''' Unlike the parameterless overload, this one does not require IsShownOnMap, so phases of
    ''' hidden projects are returned.
    ''' </summary>
    Public Function GetPhases(id As Integer) As IEnumerable(Of Phase)
        'get all data 
        Dim phases = From p In GetContext.Phases.Expand("Project").Expand("Project/Operators")
                        Where p.Project.ProjectId = id

        Return phases.AsEnumerable
    End Function

    ''' <summary>
    ''' Follows the same pattern as GetEPEAApprovals, but flattens WaterActApprovals across all
    ''' phases of the matching project.
    ''' </summary>
    Public Function GetWaterActApprovals(id As Integer) As IEnumerable(Of PhaseDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("Phases").Expand("Phases/WaterActApprovals")
                        Where a.ProjectId = id).AsEnumerable

        'project may have more than one phase so combine the approvals for each phase into a list and return all
        Dim wapprovals As New List(Of PhaseDataLink)
        For Each project In projects
            For Each s As Phase In project.Phases
                wapprovals.AddRange(s.WaterActApprovals)
            Next
        Next

        Return wapprovals

    End Function

    ''' <summary>
    ''' Flattens WaterActLicenses the same way. An unknown id yields an empty list, not Nothing.
    ''' </summary>
    Public Function GetWaterActLicenses(id As Integer) As IEnumerable(Of PhaseDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("Phases").Expand("Phases/WaterActLicenses")
                        Where a.ProjectId = id).AsEnumerable

        'project may have more than one phase so combine the approvals for each phase into a list and return all
        Dim wlicenses As New List(Of PhaseDataLink)
        For Each project In projects
            For Each s As Phase In project.Phases
                wlicenses.AddRange(s.WaterActLicenses)
            Next
        Next

        Return wlicenses
    End Function

    ''' <summary>
    ''' Or is translated into the service filter, so a phase qualifies by either test. A phase with
    ''' production type Synthetic Crude Oil is included even if its industry type differs. Only
    ''' WaterActLicenses is expanded, so Project is not loaded here.
    ''' </summary>
    Public Function GetMines() As IEnumerable(Of Phase)

        'get all data 
        Dim mines = (From ph In GetContext.Phases.Expand("WaterActLicenses")
                    Where ph.IndustryType.Equals("Oil Sands Mine") Or ph.ProductionType.Equals("Synthetic Crude Oil"))

        Return mines
    End Function

    ''' <summary>
    ''' The selection of rows is made by the service endpoint named GetInSituProjects, not by a
    ''' filter in this method. The result is deferred until enumerated.
    ''' </summary>
    Public Function GetInSituProjects() As IEnumerable(Of Project)

        'get all data 
        Dim ins = (From p In GetContext.CreateQuery(Of Project)("GetInSituProjects").Expand("WaterActLicenses") Select p)

        Return ins

    End Function

    ''' <summary>
    ''' Same as GetInSituProjects, but against the GetUpgraders endpoint.
    ''' </summary>
    Public Function GetUpgraders() As IEnumerable(Of Project)

        'get all data 
        Dim ups = (From p In GetContext.CreateQuery(Of Project)("GetUpgraders").Expand("WaterActLicenses") Select p)

        Return ups

    End Function

    ''' <summary>
    ''' Returns one project with operators and phase NPRIs, or Nothing when the id has no match.
    ''' </summary>
    Public Function GetProjects(id As Integer) As Project

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("Operators").Expand("Phases").Expand("Phases/NPRIs")
                       Where a.ProjectId = id).FirstOrDefault()

        Return projects
    End Function

    ''' <summary>
    ''' Filters on Project.ProjectId like GetPhases(id), but also expands project and phase data
    ''' links.
    ''' </summary>
    Public Function GetPhasesByProjectIdentifier(id As Integer) As IEnumerable(Of Phase)

        'get all data 
        Dim project = From s In GetContext.Phases.Expand("Project").Expand("Project/DataLinks").Expand("Project/Operators").Expand("DataLinks")
                     Where s.Project.ProjectId = id

        Return project
    End Function

    ''' <summary>
    ''' Loads almost the whole project graph in one request, so callers can read any of these
    ''' collections without more calls. Returns Nothing for an unknown id.
    ''' </summary>
    Public Function GetProject(id As Integer) As Project

        'get all data 

        Dim projects = (From a In GetContext.Projects.Expand("Operators").Expand("AERLinks").Expand("FEANLinks").Expand("CompletedEIALinks").Expand("InProgressEIALinks").Expand("DataLinks").Expand("Phases").Expand("Phases/DataLinks").Expand("Phases/NPRIs").Expand("Phases/WaterActLicenses").Expand("Phases/WaterActApprovals").Expand("Phases/LandProjectNames").Expand("Phases/ERCBFacility").Expand("Phases/EPEAApprovals").Expand("SharedReportingProjects").Expand("YearlySummaries")
                        Where a.ProjectId = id).FirstOrDefault

        Return projects
    End Function

    ''' <summary>
    ''' Has no filter, so projects with IsShownOnMap False are included. The query is deferred.
    ''' </summary>
    Public Function GetAllProjects() As IEnumerable(Of Project)

        Return GetContext.Projects.Expand("Operators").Expand("AERLinks").Expand("FEANLinks").Expand("CompletedEIALinks").Expand("InProgressEIALinks").Expand("DataLinks").Expand("Phases").Expand("Phases/DataLinks").Expand("Phases/NPRIs").Expand("Phases/WaterActLicenses").Expand("Phases/WaterActApprovals").Expand("Phases/LandProjectNames").Expand("Phases/ERCBFacility").Expand("Phases/EPEAApprovals").Expand("SharedReportingProjects").Expand("YearlySummaries")

    End Function

    ''' <summary>
    ''' The Any lambda becomes a server-side filter and returns every project whose DataLinks
    ''' include the given id.
    ''' </summary>
    Public Function GetProjectsWithSameGroup(dataLinkID As Integer) As IEnumerable(Of Project)

        'get all data 
        Dim groupedProjects = From s In GetContext.Projects.Expand("DataLinks")
            Where s.DataLinks.Any(Function(d) d.DataLinkId = dataLinkID)

        Return groupedProjects

    End Function

    Public Function GetProjectSGERIDsAndSGRRIDs(id As Integer) As Project

        'get all data 
        Dim result = (From p In GetContext.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs").Expand("YearlySummaries")
               Where p.ProjectId = id).FirstOrDefault
        Return result
    End Function

    ''' <returns>A list of all the projects</returns>
    Public Function GetAllProjectSGERIDsAndSGRRIDs() As List(Of Project)
        ' ToList runs the request immediately, unlike GetAllProjects.
        Return GetContext.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs").Expand("YearlySummaries").ToList

    End Function


    Public Function GetMostRecentYearlySummaryForFacilityWithFreshWaterUseIntensityById(id As Integer) As YearlySummaryByProject

        ' Only years strictly below the current calendar year qualify. A run during year Y can
        ' return Y-1 at the latest.
        Dim currentYear = DateTime.Now.Year
        'get all data 
        Dim result = (From s In GetContext.YearlySummariesByProject.Expand("Project") _
               Where s.Project.ProjectId = id And s.Year < currentYear And s.FreshWaterUseIntensity >= 0
               Order By s.Year Descending).FirstOrDefault
        Return result
    End Function

    Public Function GetMostRecentYearlySummaryForFacilityWithProductionById(id As Integer) As YearlySummaryByProject

        Dim currentYear = DateTime.Now.Year
        'get all data 
        Dim result = (From s In GetContext.YearlySummariesByProject.Expand("Project").Expand("Project/Operators") _
               Where s.Project.ProjectId = id And s.Year < currentYear And s.Production > 0
               Order By s.Year Descending).FirstOrDefault
        Return result
    End Function

    Public Function GetMostRecentYearlyMineSummary() As YearlySummaryByIndustryType

        Dim currentYear = DateTime.Now.Year
        'get all data 
        Dim query = From s In GetContext().YearlySummariesByIndustryType _
               Where s.IndustryType.Equals("Oil Sands Mine") And s.Year < currentYear
               Order By s.Year Descending

        ' The request is sent here. The result is Nothing when no mine summary predates the
        ' current year.
        Dim result1 = query.FirstOrDefault()

        Return result1
    End Function

    Public Function GetMostRecentYearlyInSituSummary() As YearlySummaryByIndustryType

        Dim currentYear = DateTime.Now.Year
        'get all data 
        Dim query = From s In GetContext().YearlySummariesByIndustryType _
               Where s.IndustryType.Equals("In Situ") And s.Year < currentYear
               Order By s.Year Descending

        Dim result1 = query.FirstOrDefault()

        Return result1
    End Function


    Public Function GetMostRecentYearlyIntegratedInSituSummary() As YearlySummaryByIndustryType

        Dim currentYear = DateTime.Now.Year

        ' Every Integrated In Situ row before the current year is fetched first. The remaining
        ' tests then run in memory.
        Dim summaries = (From s In GetContext().YearlySummariesByIndustryType _
                          Where s.IndustryType.Equals("Integrated In Situ") And s.Year < currentYear).ToList

        ' If the newest year lacks a brackish value or has no production, an earlier year meeting
        ' both tests is returned instead.
        Return (From s In summaries Where s.BrackishWaterUseIntensity.HasValue AndAlso s.Production > 0 Order By s.Year Descending).FirstOrDefault

    End Function


    Public Function GetMostRecentYearlyUpgraderSummary() As YearlySummaryByIndustryType

        ' Same selection as the mine summary, for the Upgrader industry type.
        Dim currentYear = DateTime.Now.Year
        'get all data 
        Dim result = (From s In GetContext().YearlySummariesByIndustryType _
               Where s.IndustryType.Equals("Upgrader") And s.Year < currentYear
               Order By s.Year Descending).FirstOrDefault()

        Return result
    End Function

    Public Function GetLatestEmissionSummary(id As Integer) As YearlySummaryByProject
        'The project identifier may return differene results from database that were generated by different industry type
        'get all data 
        Dim summaries = (From s In GetContext.YearlySummariesByProject.Expand("Project") _
               Where s.Project.ProjectId = id).ToList

        ' Returns the newest year whose TotalGHGEmissions is not null, or Nothing.
        Return (From s In summaries Where s.TotalGHGEmissions.HasValue Order By s.Year Descending).FirstOrDefault
    End Function

    Public Function GetEmissionsProjects() As IEnumerable(Of Project)
        ' AsEnumerable on the source downloads every project summary with its expansions, and
        ' filtering happens in memory. If(..., 0) turns null emissions into 0, so those rows drop
        ' out. A project is yielded once for each qualifying summary.
        Dim projects = From ys In GetContext().YearlySummariesByProject.Expand("Project").Expand("Project/Operators").Expand("Project/Phases").AsEnumerable
                       Where (If(ys.TotalGHGEmissions, 0) > 0) And ys.Project.IsShownOnMap
                       Select ys.Project

        ' The sort runs in memory on ProjectIdentifier, after the filter.
        Return projects.OrderBy(Function(s) s.ProjectIdentifier)
    End Function

    Public Function GetEmissionsThresholdProjects() As IEnumerable(Of Project)

        Dim projects As New List(Of Project)
        ' Enumerating this query in the loop sends one request for all projects, including hidden
        ' ones. Each project is then tested in memory.
        Dim allProjects = GetContext.Projects.Expand("YearlySummaries").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")

        For Each prj In allProjects
            Dim ones = From ys In prj.YearlySummaries
                       Where (If(ys.TotalGHGEmissions, 0) > 0)
                       Order By ys.Year Descending
            ' Projects with no positive emissions year are skipped. Only the newest positive year
            ' is checked.
            If ones.Count > 0 Then
                Dim y = ones.First
                Dim th = If(y.Year >= 2010, 50000, 100000)
                ' y was chosen with emissions above 0, so the nullable comparison gives True or
                ' False here. And evaluates both operands.
                Dim emLicense = y.TotalGHGEmissions >= th And prj.Phases.SelectMany(Function(ph) ph.SGERIDs).Any
                Dim inMine = y.TotalGHGEmissions >= 50000 And prj.Phases.SelectMany(Function(ph) ph.SGRRIDs).Any
                ' Each project is added at most once, since it is checked once in the loop.
                If emLicense OrElse inMine Then projects.Add(prj)

            End If
        Next

        Return projects

    End Function


    Public Function GetAERApplicationNumbers(id As Integer) As IEnumerable(Of ProjectDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("AERLinks")
                        Where a.ProjectId = id).AsEnumerable

        ' Flattens AERLinks of the matching project. An unknown id gives an empty list.
        Dim aers As New List(Of ProjectDataLink)
        For Each project In projects
            aers.AddRange(project.AERLinks)
        Next

        Return aers

    End Function
    Public Function GetFEANNumbers(id As Integer) As IEnumerable(Of ProjectDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("FEANLinks")
                        Where a.ProjectId = id).AsEnumerable

        ' Same pattern as the AER method, for FEANLinks.
        Dim feans As New List(Of ProjectDataLink)
        For Each project In projects
            feans.AddRange(project.FEANLinks)
        Next

        Return feans

    End Function
    Public Function GetCompletedEIANumbers(id As Integer) As IEnumerable(Of ProjectDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("CompletedEIALinks")
                        Where a.ProjectId = id).AsEnumerable

        ' Same pattern as the AER method, for CompletedEIALinks.
        Dim completedEIAs As New List(Of ProjectDataLink)
        For Each project In projects
            completedEIAs.AddRange(project.CompletedEIALinks)
        Next

        Return completedEIAs

    End Function
    Public Function GetInProgressEIANumbers(id As Integer) As IEnumerable(Of ProjectDataLink)

        'get all data 
        Dim projects = (From a In GetContext.Projects.Expand("InProgressEIALinks")
                        Where a.ProjectId = id).AsEnumerable

        ' Same pattern as the AER method, for InProgressEIALinks.
        Dim inProgressEIAs As New List(Of ProjectDataLink)
        For Each project In projects
            inProgressEIAs.AddRange(project.InProgressEIALinks)
        Next

        Return inProgressEIAs

    End Function


End Class
