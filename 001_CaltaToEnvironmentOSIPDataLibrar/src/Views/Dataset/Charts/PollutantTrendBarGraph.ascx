<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Pollutant readings (PollutantTrend): one series per station for one pollutant, or one series per
     pollutant at one station. Also drawn for the daily averages (Charts/PollutantDailyAvgGraph). --%>
<% Dim trend As PollutantTrend = Model.Data
   If trend.Measurements Is Nothing OrElse trend.Measurements.Count = 0 Then %>
<p class="noData">No readings for the chosen stations, pollutants and dates.</p>
<% Else
       Dim first As AQPollutantMeasurement = trend.Measurements.First()
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(400)
       chart.Titles.Add(Model.DatasetView.View.Name & ": " & If(trend.MultipleStations, first.ParameterWithUnit, first.Station))
       chart.Titles.Add(trend.StartDate.ToString("yyyy-MM-dd") & " to " & trend.EndDate.ToString("yyyy-MM-dd"))
       Dim area As ChartArea = chart.ChartAreas.Add("Trend")
       area.AxisX.LabelStyle.Format = "yyyy-MM-dd"
       area.AxisY.Title = If(trend.MultipleStations, first.ParameterWithUnit, "Value")
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim index As Integer = 0
       For Each g As IGrouping(Of String, AQPollutantMeasurement) In trend.Measurements.GroupBy(Function(m) If(trend.MultipleStations, m.Station, m.ParameterWithUnit))
           Dim series As Series = chart.Series.Add(g.Key)
           series.ChartType = SeriesChartType.Column
           series.Color = Model.Colors(index Mod Model.Colors.Count)
           series.ToolTip = "#SERIESNAME #VALX{yyyy-MM-dd HH:mm}: #VALY"
           For Each m As AQPollutantMeasurement In g
               series.Points.AddXY(m.ReadingDateTime, m.Value)
           Next
           index += 1
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
