' Answers queries on oil sands project data: per-year fresh water use intensity for one or several
' projects, and a list of every project with its latest summary figures. GetProjectList first
' checks the shared _ServerCache under the key "GetProjectList". If the key is absent, it builds
' the list from the projects service and stores it for three hours.
#Region "Imports"

Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OnlineApplications
Imports System.Web
Imports System.Web.Caching
Imports System.Data.SqlClient

#End Region

Partial Public Class DataQueries

    ''' <summary>
    ''' Rows from all projects are added in key order with no project id, so years can repeat across
    ''' projects, and a key given twice adds its rows twice. Years without a fresh water intensity
    ''' are skipped.
    ''' </summary>
    Public Function GetProjectsWaterUseIntensity(ByVal projectKeys As List(Of Integer)) As List(Of YearlyWaterUsedPerBarrelProduced)

        Dim result As New List(Of YearlyWaterUsedPerBarrelProduced)

        For Each projectKey In projectKeys
            Dim project = GetProjectWithSummaries(projectKey)

            Dim yearlySummaryList = (From ys In project.YearlySummaries
                                     Where ys.FreshWaterUseIntensity.HasValue
                                     Select New YearlyWaterUsedPerBarrelProduced With {.Year = ys.Year,
                                                                                       .WaterUsedPerBarrelProduced = ys.FreshWaterUseIntensity.Value}).ToList

            result.AddRange(yearlySummaryList)

        Next

        Return result

    End Function

    Public Function GetWaterUseIntensityByProjectId(ByVal projectId As Integer) As List(Of YearlyWaterUsedPerBarrelProduced)
        ' A new context is built on each call from the service address held in
        ' _OilSandsProjectsService.
        Dim _Service As New OilSands_Entities(_OilSandsProjectsService)
        ' Casting to IEnumerable makes the Where run in memory, so every yearly summary from
        ' the service is downloaded and then filtered by project id.
        Dim result = (From yps In CType(_Service.YearlySummariesByProject, IEnumerable(Of YearlySummaryByProject))
                                        Where yps.ProjectId = projectId AndAlso yps.FreshWaterUseIntensity.HasValue
                                        Select New YearlyWaterUsedPerBarrelProduced With {.Year = yps.Year,
                                                                         .WaterUsedPerBarrelProduced = yps.FreshWaterUseIntensity.Value}).ToList

        Return result
    End Function

    ''' <summary>
    ''' Gives the same service address as text that the query methods use to build their contexts.
    ''' </summary>
    Public Function GetOSProjectsODataURL() As String
        Dim strURL As String = _OilSandsProjectsService.ToString
        Return strURL
    End Function

    Function GetProjectList() As List(Of ProjectInformation)

        Dim ProjectList As New List(Of ProjectInformation)

        ' On a hit, the list built on an earlier call is returned unchanged until the cache entry
        ' expires.
        If _ServerCache("GetProjectList") IsNot Nothing Then
            ProjectList = _ServerCache("GetProjectList")
        Else
            ' Every project with its operators, phases and the figures of its latest yearly summary
            ' before this year (none for a project without summaries).
            Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
            ' The Expand calls bring operators, phases and yearly summaries in the same request,
            ' so the loop needs no further service calls per project.
            For Each p In ctx.Projects.Expand("Operators").Expand("Phases").Expand("YearlySummaries").ToList()
                ' Given summaries for the year before last, last year and the current year, this
                ' picks last year's.
                Dim s = p.YearlySummaries.Where(Function(y) y.Year < Now.Year).OrderByDescending(Function(y) y.Year).FirstOrDefault()
                Dim info As New ProjectInformation With {.ID = p.ProjectId, .Name = p.Name, .Status = p.Status, .Latitude = p.Latitude, .Longitude = p.Longitude,
                    .Operator = p.Operators.Select(Function(o) o.Name).Distinct().ConcatValues("/"),
                    .Type = p.Phases.Select(Function(ph) ph.IndustryType).Distinct().ConcatValues(", "),
                    .Includes = p.Phases.Select(Function(ph) ph.Name).ConcatValues(", "),
                    .AdvancedTechnologies = p.Phases.Select(Function(ph) ph.AdvancedTechnology).Where(Function(t) Not String.IsNullOrEmpty(t)).Distinct().ConcatValues(", ")}
                If s IsNot Nothing Then
                    info.TotalProduction = s.Production
                    ' A missing fresh or brackish figure counts as zero; for example, 100 fresh
                    ' with no brackish gives 100.
                    info.TotalWaterUsed = If(s.FreshWaterUse, 0) + If(s.BrackishWaterUse, 0)
                    info.WaterUsedPerBarrel = If(s.TotalWaterUseIntensity, 0)
                    info.TotalGHGEmissions = If(s.TotalGHGEmissions, 0)
                    info.EmissionsPerBarrel = If(s.Emissionsintensity, 0)
                End If
                ProjectList.Add(info)
            Next

            ' The expiry is absolute, three hours after the list was built, so reads during that
            ' time do not extend it.
            _ServerCache.Insert("GetProjectList", ProjectList, Nothing, Now.AddHours(3), Cache.NoSlidingExpiration)
        End If


        Return ProjectList

    End Function

End Class
