' Builds yearly fresh and brackish water-use histories for oil sands projects and industry types,
' keeping only years before the current calendar year, and looks up single water-quantity stations
' and parameters. Each method opens its own entity context over a shared service field. Project
' labels come from GetProjectNameByProjectId, which draws on GetConsolidatedProjectsById.
' GetProjectsWaterUse merges several projects into one row per year, while
' GetWaterUseByIndustryType keeps its result in the shared server cache for three hours.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Partial Public Class DataQueries

    ''' <summary>
    ''' Returns one row per past year for a single project, each row labelled with that project's
    ''' combined operator-and-name string.
    ''' </summary>
    Public Function GetProjectWaterUseByProjectId(projectId As Integer) As List(Of OperatorWaterUse)
        Dim oilSandsContext = New OilSands_Entities(_OilSandsProjectsService)
        Dim projectName = GetProjectNameByProjectId(projectId)
        ' The cast to IEnumerable makes this Where run in memory through LINQ to Objects, so every
        ' project's summaries are read from the service before they are filtered by project.
        Dim histories = From s In CType(oilSandsContext.YearlySummariesByProject, IEnumerable(Of YearlySummaryByProject)) Where s.ProjectId = projectId
        ' The current year comes from the server clock, so if Now.Year is Y, year Y-1 is the
        ' latest row returned.
        Dim thisYear As Integer = Now.Year

        Return (From s As YearlySummaryByProject In histories
                Where s.Year < thisYear
                Select New OperatorWaterUse With {
                    .BrackishWaterUse = s.BrackishWaterUse,
                    .FreshWaterUse = s.FreshWaterUse,
                    .Year = s.Year,
                    .Operator = projectName
                }).ToList()
    End Function

    Public Function GetProjectNameByProjectId(projectId As Integer) As String
        Dim projects = GetConsolidatedProjectsById(projectId)
        ' Each consolidated project gives "Operator - Name", and the list is passed to
        ' ConcatValues with "/" as the separator.
        Return (From p In projects Select p.Operator + " - " + p.Name).ToList().ConcatValues("/")
    End Function

    ''' <summary>
    ''' Merges the summaries of all the given projects into a single series, with one row per year.
    ''' </summary>
    Public Function GetProjectsWaterUse(projectKeys As List(Of Integer)) As List(Of OperatorWaterUse)
        Dim oilSandsContext = New OilSands_Entities(_OilSandsProjectsService)
        Dim historiesByProject = New List(Of OperatorWaterUse)
        Dim thisYear As Integer = Now.Year
        Dim u As String = projectKeys.GetOrString("ProjectId")
        ' The filter is a string predicate parsed by System.Linq.Dynamic and sent with the service
        ' query; the year and the operator are taken in memory.
        Dim oo = From s In oilSandsContext.YearlySummariesByProject.Expand("Project/Operators").Where(u)
        Dim h As List(Of OperatorWaterUse) = (From s In oo.ToList()
                                              Where s.Year < thisYear
                                              Select New OperatorWaterUse With {
                                                  .BrackishWaterUse = s.BrackishWaterUse,
                                                  .FreshWaterUse = s.FreshWaterUse,
                                                  .Year = s.Year,
                                                  .Operator = s.Project.Operators.First().Name
                                              }).ToList()
        ' Joins the distinct operator names: for "A" and "B" the loop gives "A / B / ", and the
        ' trailing separator is cut to leave "A / B". If h is empty, the string stays empty.
        Dim operators As String = String.Empty
        Dim operatorsTemp As String
        For Each operatorsTemp In (From s In h Select s.Operator).Distinct()
            operators = operators + operatorsTemp + " / "
        Next
        If operators.EndsWith(" / ") Then
            operators = operators.Substring(0, operators.Length - 3)
        End If
        ' For each year the projects' figures are summed; for example, fresh use of 10 and 5 in
        ' the same year gives 15. Every year row carries the same joined operator label.
        For Each groupByYear In From w In h Group w By w.Year Into Group
            Dim group = New OperatorWaterUse With {.Year = groupByYear.Year,
                                                   .BrackishWaterUse = (From s In groupByYear.Group Select s.BrackishWaterUse).Sum(),
                                                   .FreshWaterUse = (From s In groupByYear.Group Select s.FreshWaterUse).Sum()
                                                   }
            group.Operator = operators
            historiesByProject.Add(group)
        Next
        Return historiesByProject
    End Function

    ''' <summary>
    ''' Returns past-year totals for one industry type, or for all types, with every row labelled
    ''' groupName.
    ''' </summary>
    Public Function GetWaterUseByIndustryType(industryType As String, groupName As String) As List(Of OperatorWaterUse)
        Dim oilSandsContext = New OilSands_Entities(_OilSandsProjectsService)
        ' The key holds both industryType and groupName, since the cached rows carry groupName
        ' as their label.
        Dim cachekey As String = "GetWaterUseByGroup" + industryType + "|" + groupName
        If _ServerCache(cachekey) IsNot Nothing Then
            Return CType(_ServerCache(cachekey), List(Of Objects.OperatorWaterUse))
        End If
        Dim historiesByProject = New List(Of OperatorWaterUse)
        Dim horizon As Integer
        Dim histories As IQueryable(Of YearlySummaryByIndustryType)
        Dim yearlySummaries As IQueryable(Of YearlySummary)

        ' Short keys map to the service's industry-type labels, and any other value is used as the
        ' label unchanged. "All" reads the overall yearly summaries, and the later branch on
        ' industryType picks which query is run.
        Select Case industryType
            Case "Mines"
                histories = From s In oilSandsContext.YearlySummariesByIndustryType Where s.IndustryType.Equals("Oil Sands Mine")
            Case "InSitu"
                histories = From s In oilSandsContext.YearlySummariesByIndustryType Where s.IndustryType.Equals("In Situ")
            Case "IntegratedInSitu"
                histories = From s In oilSandsContext.YearlySummariesByIndustryType Where s.IndustryType.Equals("Integrated In Situ")
            Case "All"
                yearlySummaries = From s In oilSandsContext.YearlySummaries
            Case Else
                histories = From s In oilSandsContext.YearlySummariesByIndustryType Where s.IndustryType.Equals(industryType)
        End Select
        horizon = Now.Year
        If industryType = "All" Then
            ' The year filter is applied to the query before ToList, so it is sent to the service.
            Dim yearlyAllSummaryHistory = (From s In yearlySummaries Where s.Year < horizon).ToList()
            historiesByProject = (From s In yearlyAllSummaryHistory
                                  Select New OperatorWaterUse With {
                                      .BrackishWaterUse = s.BrackishWaterUse,
                                      .FreshWaterUse = s.FreshWaterUse,
                                      .Year = s.Year,
                                      .Operator = groupName
                                  }).ToList()
        Else
            ' The same filter is applied to the industry-type query; only the branch chosen above
            ' ever assigns histories.
            Dim yearlySummaryHistory = (From s In histories Where s.Year < horizon).ToList()
            historiesByProject = (From s In yearlySummaryHistory
                                  Select New OperatorWaterUse With {
                                      .BrackishWaterUse = s.BrackishWaterUse,
                                      .FreshWaterUse = s.FreshWaterUse,
                                      .Year = s.Year,
                                      .Operator = groupName
                                  }).ToList()
        End If
        ' The entry expires three hours after it is added.
        _ServerCache.Insert(cachekey, historiesByProject, Nothing, Now.AddHours(3), System.Web.Caching.Cache.NoSlidingExpiration)
        Return historiesByProject

    End Function

    ''' <summary>
    ''' Returns the station with that id, or Nothing when none matches.
    ''' </summary>
    Public Function GetWaterQuantityStation(stationId As Integer) As WaterQuantity.Station
        Dim waterQuantityContext = New WaterQuantity.WaterQuantityEntities(_WaterQuantityService)
        Dim stations As List(Of WaterQuantity.Station) = (From station In waterQuantityContext.Stations Where station.Id = stationId).ToList()
        Return stations.FirstOrDefault()
    End Function

    ''' <summary>
    ''' Returns the parameter with that id, or Nothing when none matches.
    ''' </summary>
    Public Function GetWaterQuantityParameter(parameterId As Integer) As WaterQuantity.Parameter
        Dim waterQuantityContext = New WaterQuantity.WaterQuantityEntities(_WaterQuantityService)
        Dim parameters As List(Of WaterQuantity.Parameter) = (From p In waterQuantityContext.Parameters Where p.Id = parameterId).ToList()
        Return parameters.FirstOrDefault()
    End Function


End Class
