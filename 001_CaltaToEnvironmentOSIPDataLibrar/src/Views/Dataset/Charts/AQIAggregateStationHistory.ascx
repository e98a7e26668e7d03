<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Air quality index of one station: daily averages when a date is given, otherwise monthly. --%>
<% Dim history As AQIStationHistory = Model.Data
   If history.Measurements Is Nothing OrElse history.Measurements.Count = 0 Then %>
<p class="noData">No air quality index readings for these dates.</p>
<% Else
       Dim monthly As Boolean = history.Aggregation = CaltaTo.Environment.OSIP.DataLibrary.AggregationType.MonthlyAverage
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(If(history.Station Is Nothing, "", history.Station.Name & ": ") & "Air Quality Index")
       chart.Titles.Add(If(monthly, "Monthly averages", "Daily averages"))
       Dim area As ChartArea = chart.ChartAreas.Add("AQI")
       area.AxisX.LabelStyle.Format = If(monthly, "MMM yyyy", "yyyy-MM-dd")
       area.AxisY.Title = "Air Quality Index"
       Dim series As Series = chart.Series.Add("AQI")
       series.ChartType = SeriesChartType.Line
       series.Color = Model.Colors(0)
       series.BorderWidth = 2
       series.ToolTip = "#VALX{" & area.AxisX.LabelStyle.Format & "}: #VALY{N1}"
       For Each m As CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement In history.Measurements
           series.Points.AddXY(m.ReadingDateTime, m.Value)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
