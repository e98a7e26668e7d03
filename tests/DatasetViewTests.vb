Imports System.Web.Mvc
Imports CaltaTo.Environment.OSIP.DataLibrary
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

' The dataset views of 001 on the air quality archive datasets: DatasetController over the metadata
' database stand-in (views of stubs/data/metadata-seed.sql and metadata-views-aq.sql), the view
' mappings of 001's ViewToProviderMapping.xml and the /aqarchive stand-in of the running stand-in server.
Public Class DatasetViewTests

    ''' <summary>
    ''' KeepTestConfiguration runs once, before the first instance of the class is made, and so
    ''' before any of its tests.
    ''' </summary>
    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    ''' <summary>
    ''' The pairs are read as name then value, so Input(1001, "StationID", "1071", "PollutantID",
    ''' "42602") gives two parameters; a repeated name adds one parameter per value, no pairs give
    ''' none, and an odd count runs past the end of the array.
    ''' </summary>
    Private Shared Function Input(viewId As Integer, ParamArray pairs() As String) As ChartInput
        Dim result As New ChartInput With {.ChartViewID = viewId}
        For i = 0 To pairs.Length - 1 Step 2
            result.Parameters.Add(New Parameter(pairs(i), pairs(i + 1)))
        Next
        Return result
    End Function

    <Fact>
    Public Sub ChartShowsTheMonthlyIndexOfTheConfiguredStation()
        ' Chart gets no parameters here, so the station and the monthly aggregation come from view
        ' 1's own configuration.
        Dim result = DatasetOnGet().Chart(1)

        Assert.Equal("Charts/AQIAggregateStationHistory", result.ViewName)
        Dim history = DirectCast(DirectCast(result.ViewData.Model, ChartModel).Data, AQIStationHistory)
        Assert.Equal("Fort McKay", history.Station.Name)
        Assert.Equal(AggregationType.MonthlyAverage, history.Aggregation)
        Assert.InRange(history.Measurements.Count, 24, 25)
    End Sub

    <Fact>
    Public Sub RefreshChartDrawsTheChosenPollutantsOfOneStationBetweenTheDates()
        Dim start = Today.AddDays(-10)

        ' One station with two pollutants asks for the single-station trend.
        Dim result = DatasetOnGet().RefreshChart(Input(1001, "StationID", "1071", "PollutantID", "42602", "PollutantID", "44201",
                                                     "StartDate", start.ToString("yyyy-MM-dd"), "EndDate", Today.ToString("yyyy-MM-dd")))

        Assert.Equal("Charts/PollutantTrendBarGraph", result.ViewName)
        Dim trend = DirectCast(DirectCast(result.ViewData.Model, ChartModel).Data, PollutantTrend)
        Assert.False(trend.MultipleStations)
        Assert.Equal("Nitrogen Dioxide (ppb)|Ozone (ppb)", String.Join("|", trend.Measurements.Select(Function(m) m.ParameterWithUnit).Distinct().OrderBy(Function(p) p)))
        Assert.Equal(80, trend.Measurements.Count)   ' four readings a day of each, for the ten days before today
        ' Readings may fall at midnight today, as the end bound is inclusive.
        Assert.True(trend.Measurements.All(Function(m) m.Station = "Fort McKay" AndAlso m.ReadingDateTime >= start AndAlso m.ReadingDateTime <= Today))
    End Sub

    <Fact>
    Public Sub RefreshChartOfTheDailyAveragesComparesTheStationsOfOnePollutant()
        Dim start = Today.AddDays(-10)

        ' Two stations with one pollutant asks for the comparison of stations.
        Dim result = DatasetOnGet().RefreshChart(Input(1002, "StationID", "1071", "StationID", "1065", "PollutantID", "42602",
                                                     "StartDate", start.ToString("yyyy-MM-dd"), "EndDate", Today.ToString("yyyy-MM-dd")))

        Assert.Equal("Charts/PollutantDailyAvgGraph", result.ViewName)
        Dim trend = DirectCast(DirectCast(result.ViewData.Model, ChartModel).Data, PollutantTrend)
        Assert.True(trend.MultipleStations)
        ' One average a day at each station, for the ten days before today.
        Assert.Equal({"Athabasca Valley", "Fort McKay"}, trend.Measurements.GroupBy(Function(m) m.Station).Where(Function(g) g.Count() = 10).Select(Function(g) g.Key).OrderBy(Function(s) s))
        ' Unlike the hourly trend, the daily averages all end strictly before today.
        Assert.True(trend.Measurements.All(Function(m) m.ReadingDateTime >= start AndAlso m.ReadingDateTime < Today))
    End Sub

    <Theory>
    <InlineData("StationID=1071,PollutantID=A,PollutantID=B,PollutantID=C,PollutantID=D,PollutantID=E,PollutantID=F", "Cannot specify more than 5 pollutants")>
    <InlineData("StationID=1071,StationID=1065,PollutantID=42602,PollutantID=44201", "You must specify either 1 station and up to 5 pollutants, or 1 pollutant and up to 5 stations")>
    <InlineData("StationID=1071,PollutantID=42602,StartDate=2020-01-01", "Start date and end date cannot be more than 180 days apart")>
    <InlineData("", "")>
    Public Sub RefreshChartGivesTheValidatorsMessageInTheErrorPartial(form As String, message As String)
        ' "StationID=1071,PollutantID=A" splits on commas and then on "=" into {"StationID",
        ' "1071", "PollutantID", "A"}; the empty form gives no pairs, so Input gets no parameters
        ' and the Error view must still come back, with an empty message.
        Dim pairs = form.Split({","c}, StringSplitOptions.RemoveEmptyEntries).SelectMany(Function(p) p.Split("="c)).ToArray()

        Dim result = DatasetOnGet().RefreshChart(Input(1001, pairs))

        Assert.Equal("Error", result.ViewName)
        Assert.Equal(message, result.ViewData.Model)
    End Sub

    <Fact>
    Public Sub ChartByIdShowsTheChartPage()
        ' ChartById gives an ActionResult, so it is cast to ViewResult to read its view name and
        ' model.
        Dim result = DirectCast(DatasetOnGet().ChartById(1), ViewResult)

        Assert.Equal("ChartPage", result.ViewName)
        Assert.Equal("Charts/AQIAggregateStationHistory", DirectCast(result.ViewData.Model, ChartModel).ViewName)
    End Sub

    <Theory>
    <InlineData("C1", "CasaStationID=1065&StartDate={0}", "ChartPage Chart Athabasca Valley DailyAverage")>
    <InlineData("C1", "", "ErrorSimple Chart No CASA Station Id specified")>
    <InlineData("ZZ9", "", "ChartNotFound Chart")>
    Public Sub ChartByNumberTakesItsFiltersFromTheAddress(number As String, query As String, expected As String)
        ' For "C1" the address becomes number=C1&CasaStationID=1065&StartDate= followed by the
        ' date 30 days back; an empty query leaves "number=C1&", whose trailing "&" is trimmed
        ' off.
        Dim result = DirectCast(DatasetOnGet(("number=" & number & "&" & String.Format(query, Today.AddDays(-30).ToString("yyyy-MM-dd"))).TrimEnd("&"c)).ChartByNumber(number), ViewResult)

        ' For an unknown number the model is neither a string nor a ChartModel, so only the view
        ' and master names remain, giving "ChartNotFound Chart".
        Dim described = result.ViewName & " " & result.MasterName
        If TypeOf result.ViewData.Model Is String Then described &= " " & CStr(result.ViewData.Model)
        If TypeOf result.ViewData.Model Is ChartModel Then
            Dim history = DirectCast(DirectCast(result.ViewData.Model, ChartModel).Data, AQIStationHistory)
            described &= " " & history.Station.Name & " " & history.Aggregation.ToString()
            Assert.Equal(30, history.Measurements.Count)   ' the daily averages from the start date to yesterday
        End If
        Assert.Equal(expected, described)
    End Sub

    <Fact>
    Public Sub GridPagesTheIndexReadings()
        ' Each page comes from a fresh controller, so page 2 cannot rely on state left by page 1.
        Dim pages = {1, 2}.Select(Function(p) DatasetOnGet().Grid(New GridInput With {.GridViewID = 2, .Page = p})).ToList()

        Assert.Equal("Grids/AQIStationHistory", pages(1).ViewName)
        Dim models = pages.Select(Function(r) DirectCast(r.ViewData.Model, GridModel)).ToList()
        Assert.Equal(2, models(1).Page)
        Dim histories = models.Select(Function(m) DirectCast(m.Data, AQIStationHistory)).ToList()
        ' A page holds 15 readings.
        Assert.Equal(15, histories(1).Measurements.Count)
        Assert.InRange(histories(1).TotalCount, 365 * 2 * 4, 366 * 2 * 4)   ' four readings a day for two years
        ' Pages run forward in time, so page 1's last reading is earlier than page 2's first.
        Assert.True(histories(0).Measurements.Last().ReadingDateTime < histories(1).Measurements.First().ReadingDateTime)
    End Sub

    <Theory>
    <InlineData("G1", "CasaStationID=1071&Page=3", "GridPage 3 15")>
    <InlineData("AQG1", "StationID=1071&PollutantID=42401&PeriodID=24HR", "GridPage 1 Fort McKay Sulphur Dioxide 24 Hour")>
    <InlineData("G1", "", "ErrorSimple Empty No CASA Station Id specified")>
    <InlineData("G99", "", "GridNotFound")>
    Public Sub GridByNumberTakesItsFiltersAndPageFromTheAddress(number As String, query As String, expected As String)
        ' The address is built as in the chart test; for "G99" with no query it is just
        ' number=G99.
        Dim result = DirectCast(DatasetOnGet(("number=" & number & "&" & query).TrimEnd("&"c)).GridByNumber(number), ViewResult)

        ' Trim drops the space left by an empty master name, so an unknown grid gives
        ' "GridNotFound" alone, and "G1" page 3 gives "GridPage 3 15".
        Dim described = (result.ViewName & " " & result.MasterName).Trim()
        If TypeOf result.ViewData.Model Is String Then described &= " " & CStr(result.ViewData.Model)
        If TypeOf result.ViewData.Model Is GridModel Then
            Dim model = DirectCast(result.ViewData.Model, GridModel)
            ' The page taken from the address goes into the model's Page, not into its parameters.
            Assert.Null(model.Parameters.GetParameter("Page"))
            described &= " " & model.Page
            If TypeOf model.Data Is AQIStationHistory Then described &= " " & DirectCast(model.Data, AQIStationHistory).Measurements.Count
            If TypeOf model.Data Is ExceedanceSummary Then
                ' Single fails the test unless the filters in the address narrow the exceedances
                ' to one entry.
                Dim e = DirectCast(model.Data, ExceedanceSummary).Exceedances.Single()
                described &= " " & e.Station & " " & e.Pollutant & " " & e.Period
            End If
        End If
        Assert.Equal(expected, described)
    End Sub

    <Fact>
    Public Sub GridCountsTheExceedancesOfTheConfiguredChoices()
        Dim result = DatasetOnGet().Grid(New GridInput With {.GridViewID = 1004})

        Assert.Equal("Grids/Exceedances", result.ViewName)
        Dim counts = DirectCast(DirectCast(result.ViewData.Model, GridModel).Data, ExceedanceSummary).Exceedances
        ' Exactly these two exceedance counts come back, in this order.
        Assert.Equal("Fort McKay Nitrogen Dioxide 1 Hour|Fort McKay Sulphur Dioxide 1 Hour", String.Join("|", counts.Select(Function(c) c.Station & " " & c.Pollutant & " " & c.Period)))
        Assert.True(counts.All(Function(c) c.Count > 0))
    End Sub

    <Fact>
    Public Sub FormFilterOffersTheChoicesAndMarksTheConfiguredOnes()
        Dim result = DatasetOnGet().FormFilter(1003)

        Assert.Equal("FormFilters/ExceedancesFilter", result.ViewName)
        Dim filter = DirectCast(DirectCast(result.ViewData.Model, ViewModel).Data, ExceedancesPollutantsStationsFilter)
        ' Both collection periods are offered, while only 1HR is marked as chosen.
        Assert.Equal("1HR,24HR", String.Join(",", filter.CollectionPeriods.Select(Function(p) p.Id)))
        ' The chosen pollutants keep the configured order, 42602 before 42401.
        Assert.Equal("42602,42401", String.Join(",", filter.SelectedPollutants))
        Assert.Equal({1071}, filter.SelectedStations)
        Assert.Equal({"1HR"}, filter.SelectedPeriods)
    End Sub

    <Fact>
    Public Sub ODataLinksGiveTheArchiveFeedOfAFormFilterViewOnly()
        Dim result = DatasetOnGet().ODataLinks(1000)

        Assert.Equal("ODataLinks\ODataLinks", result.ViewName)
        Assert.Equal("http://127.0.0.1:8100/aqarchive", DirectCast(DirectCast(result.ViewData.Model, ViewModel).ODataURL, ODataLinks).ODataLink.First())
        ' Asking for the links of chart view 1001 throws a plain Exception that names both view
        ' types.
        Assert.Equal("View returned is of type CHART. Expected view of type FORMFILTER.", Assert.Throws(Of Exception)(Sub() DatasetOnGet().ODataLinks(1001)).Message)
    End Sub

    <Fact>
    Public Sub ODataLinksChartRendersTheLinksPartialOfAChartView()
        Dim result = DatasetOnGet().ODataLinksChart(Input(1))

        Assert.Equal("ODataLinks\ODataLinks", result.ViewName)
        ' Chart view 1 renders the links partial without any OData address.
        Assert.Null(DirectCast(result.ViewData.Model, ViewModel).ODataURL)
        ' View 1002 with only a station given renders the Error view instead of the links partial.
        Assert.Equal("Error", DatasetOnGet().ODataLinksChart(Input(1002, "StationID", "1071")).ViewName)
    End Sub

    <Fact>
    Public Sub DetailsShowsTheViewsOfThePollutantTrendDataset()
        ' Details gives an ActionResult, so it is cast to ViewResult to reach the dataset of view
        ' 1000.
        Dim result = DirectCast(DatasetOnGet().Details(1000), ViewResult)

        Dim dataset = DirectCast(result.ViewData.Model, DatasetDetailsModel).Dataset
        Assert.Equal("Air Pollutant Trends", dataset.TITLE)
        Assert.Equal("AQ1,AQ2", String.Join(",", dataset.ChartViews.Select(Function(v) v.View.Number)))
        Assert.Equal("PollutantsStationsFilter", dataset.FormFilterView.View.ControlName)
        ' The pollutant trend dataset lists two chart views and a form filter but no grid view.
        Assert.Null(dataset.GridDisplayView)
    End Sub

End Class
