Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.EntityClient
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Linq
Imports System.Linq.Dynamic
Imports Microsoft.VisualBasic

Partial Public Class DataQueries


    ''' <summary>
    ''' Each summary row of the project becomes one YearlyProduction with its Production and Year.
    ''' Unlike GetProjectProduction, no year or zero-production condition is applied, so the current
    ''' year and zero years can appear.
    ''' </summary>
    Public Function GetProjectProductionById(ByVal projectId As Integer) As List(Of Objects.YearlyProduction)

        ' -1 when the project has no summaries; the list is then empty.
        Dim maxProdYear As Integer = CheckProjectMaxYear(projectId)

        Dim osEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' A project with no summaries gives -1, not 0, so this branch does not run for it.
        If maxProdYear = 0 Then
            maxProdYear = Now.Year
        End If


        ' AsEnumerable downloads every yearly summary, with Project and Operators expanded, and
        ' filters by project on the client, so cost grows with the whole data set.
        Dim projectSummary = From s In osEntities.YearlySummariesByProject.Expand("Project").Expand("Project/Operators").AsEnumerable()
                        Where (s.ProjectId = projectId)
                        Select New Objects.YearlyProduction With {.ProductionValue = s.Production, .Year = s.Year}

        ' ToList runs the download and the client-side filter here, once per call.
        Return projectSummary.ToList


    End Function


    ''' <summary>
    ''' First throws InvalidOperationException when the project has no summaries;
    ''' CheckProjectMaxYear is the variant that turns that case into -1.
    ''' </summary>
    Function GetProjectMaxYear(ByVal projectId As Integer) As Integer

        Dim osEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' After AsEnumerable the ProjectId test runs in memory, so every YearlySummaryByProject
        ' row is fetched from the service first.
        Dim projSummaryByYearList = From s In osEntities.YearlySummariesByProject.AsEnumerable()
                                Where (s.ProjectId = projectId)
        Dim y As YearlySummaryByProject = (From s In projSummaryByYearList
                                             Order By s.Year Descending).First

        ' Assigning to the function name sets the return value, e.g. rows for 2010, 2012 and 2011
        ' give 2012.
        GetProjectMaxYear = y.Year

    End Function

    Function CheckProjectMaxYear(ByVal projectId As Integer) As Integer

        Dim osEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' The Try covers the service download as well as First, since the query only runs when
        ' First enumerates it.
        Try
            Dim projSummaryByYearList = From s In osEntities.YearlySummariesByProject.AsEnumerable()
                        Where (s.ProjectId = projectId)
            Dim y As YearlySummaryByProject = (From s In projSummaryByYearList
                                                 Order By s.Year Descending).First
            CheckProjectMaxYear = y.Year
        Catch ex As Exception
            ' Any exception, including a failed service call, also yields -1.
            CheckProjectMaxYear = -1 'Project not part of response
        End Try

    End Function

    ''' <summary>
    ''' Latest year with mine production. A missing FreshWaterUseIntensity counts as 0 and passes,
    ''' so only a negative intensity or zero production excludes a row.
    ''' </summary>
    Function GetMineMaxYear() As Integer

        Dim osEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' check production year range
        Dim projSummaryByYearList = From s In osEntities.YearlySummariesByIndustryType.AsEnumerable()
                                Where (If(s.FreshWaterUseIntensity, 0) >= 0 And s.IndustryType.Equals("Oil Sands Mine") And (s.Production > 0))


        ' Descending order makes the first row the latest qualifying year.
        Dim maxYear As OilSandsApi.YearlySummaryByIndustryType = (From i In projSummaryByYearList Order By i.Year Descending).FirstOrDefault

        Return maxYear.Year

    End Function

    ''' <summary>
    ''' Same rule as GetMineMaxYear for "In Situ" rows, except BrackishWaterUseIntensity must also
    ''' be missing or non-negative.
    ''' </summary>
    Function GetInsituMaxYear() As Integer

        Dim osEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' check production year range
        Dim projSummaryByYearList = From s In osEntities.YearlySummariesByIndustryType.AsEnumerable()
                                Where (If(s.FreshWaterUseIntensity, 0) >= 0 And s.IndustryType.Equals("In Situ") And (s.Production > 0) And If(s.BrackishWaterUseIntensity, 0) >= 0)

        Dim maxYear As OilSandsApi.YearlySummaryByIndustryType = (From i In projSummaryByYearList Order By i.Year Descending).FirstOrDefault

        Return maxYear.Year


    End Function

    ''' <summary>
    ''' Unlike GetProjectProductionById, the filter runs on the service, so only this project's rows
    ''' are transferred.
    ''' </summary>
    Public Function GetProjectProduction(ByVal projectKey As Integer) As List(Of Objects.YearlyProduction)

        Dim spEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        Dim currentYear As Integer = Now.Year
        ' Without AsEnumerable, these conditions go to the service as an OData filter. Years with
        ' zero production are excluded. Running during year N returns years up to N-1 only.
        Dim projectProduction = From ys In spEntities.YearlySummariesByProject.Expand("Project")
                            Where ys.ProjectId = projectKey AndAlso ys.Production > 0 AndAlso ys.Year < currentYear
                            Select New Objects.YearlyProduction With {.ProductionValue = ys.Production, .Year = ys.Year}

        Return projectProduction.ToList()

    End Function


    ''' <summary>
    ''' Returns every project with no related entities expanded. The query is the same as the one in
    ''' GetAllProjects.
    ''' </summary>
    Public Function GetOilSandProjects() As List(Of OilSandsApi.Project)

        Dim spEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        Return spEntities.Projects.ToList()

    End Function


    Public Function GetAllProjects() As List(Of OilSandsApi.Project)

        Dim spEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        Return spEntities.Projects.ToList()

    End Function




    ''' <summary>
    ''' One ConsolidatedProject per project, labelled with its first operator, or an empty string
    ''' when the project has none. Operators are expanded so Count and First read loaded data and
    ''' make no further service calls.
    ''' </summary>
    Public Function GetAllConsolidatedProjects() As List(Of Objects.ConsolidatedProject)

        Dim spEntities = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' AsEnumerable makes the projection with If and First run in memory on the expanded
        ' results.
        Dim allProjects = (From p In spEntities.Projects.Expand("Operators").AsEnumerable()
                            Select New Objects.ConsolidatedProject With {
                            .Id = p.ProjectId,
                            .ProjectIdentifier = p.ProjectIdentifier,
                            .Name = p.Name,
                            .Operator = If(p.Operators.Count > 0, p.Operators.First().Name, "")}).ToList()

        ' Sorted by operator name, then project name.
        Return allProjects.OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList()

    End Function


End Class ''//DataQueries
