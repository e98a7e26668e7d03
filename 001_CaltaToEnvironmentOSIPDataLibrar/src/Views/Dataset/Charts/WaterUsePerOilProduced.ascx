<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Fresh water used per barrel produced, each year, for one project (WaterUseIntensityHistory). --%>
<% Dim history As WaterUseIntensityHistory = Model.Data
   If history.Values Is Nothing OrElse history.Values.Count = 0 Then %>
<p class="noData">No water use per barrel for this choice.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(history.ProjectName)
       chart.Titles.Add("Produces " & history.Production & If(history.FrothTreatment, " (with froth treatment)", ""))
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Barrels of fresh water per barrel"
       Dim series As Series = chart.Series.Add("Water per barrel")
       series.ChartType = SeriesChartType.Column
       series.Color = Model.Colors(0)
       series.ToolTip = "#AXISLABEL: #VALY{N2}"
       For Each v As YearlyWaterUsedPerBarrelProduced In history.Values.OrderBy(Function(x) x.Year)
           series.Points.AddXY(v.Year.ToString(), v.WaterUsedPerBarrelProduced)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
