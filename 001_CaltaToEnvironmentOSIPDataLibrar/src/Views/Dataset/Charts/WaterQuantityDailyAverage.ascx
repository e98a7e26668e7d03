<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity" %>
<%-- Daily averages of one water quantity parameter at one station and sensor. --%>
<% Dim quantity As StationWaterQuantity(Of NRTDailyAverage) = Model.Data
   If quantity.Measurements Is Nothing OrElse quantity.Measurements.Count = 0 Then %>
<p class="noData">No daily averages for these dates.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(quantity.Station.Name2 & " (" & quantity.Station.Number & "): " & quantity.Parameter.Name)
       chart.Titles.Add("Daily averages, " & quantity.Measurements.First().Date.ToString("yyyy-MM-dd") & " to " & quantity.Measurements.Last().Date.ToString("yyyy-MM-dd"))
       Dim area As ChartArea = chart.ChartAreas.Add("Daily")
       area.AxisX.LabelStyle.Format = "yyyy-MM-dd"
       area.AxisY.Title = quantity.Parameter.Name & " (" & quantity.Units & ")"
       area.AxisY.IsStartedFromZero = False
       Dim series As Series = chart.Series.Add(quantity.Parameter.Name)
       series.ChartType = SeriesChartType.Line
       series.Color = Model.Colors(0)
       series.BorderWidth = 2
       series.ToolTip = "#VALX{yyyy-MM-dd}: #VALY{N3} " & quantity.Units
       For Each m As NRTDailyAverage In quantity.Measurements
           series.Points.AddXY(m.Date, m.Value)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
