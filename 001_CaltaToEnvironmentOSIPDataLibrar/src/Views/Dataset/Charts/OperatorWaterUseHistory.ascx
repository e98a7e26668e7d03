<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Fresh and brackish water used each year by one project, several projects or an industry group
     (OperatorWaterUseHistory; the oil sands API gives m3, shown in million m3). --%>
<% Dim history As OperatorWaterUseHistory = Model.Data
   If history.WaterUseHistory Is Nothing OrElse history.WaterUseHistory.Count = 0 Then %>
<p class="noData">No water use reported for this choice.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(history.OperatorName & ": Water Use")
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Million m³"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim fresh As Series = chart.Series.Add("Fresh water")
       Dim brackish As Series = chart.Series.Add("Brackish water")
       fresh.ChartType = SeriesChartType.StackedColumn
       brackish.ChartType = SeriesChartType.StackedColumn
       fresh.Color = Model.Colors(0)
       brackish.Color = Model.Colors(1)
       fresh.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N2} million m³"
       brackish.ToolTip = fresh.ToolTip
       For Each u As OperatorWaterUse In history.WaterUseHistory
           fresh.Points.AddXY(u.Year.ToString(), If(u.FreshWaterUse.HasValue, u.FreshWaterUse.Value / 1000000D, 0D))
           brackish.Points.AddXY(u.Year.ToString(), If(u.BrackishWaterUse.HasValue, u.BrackishWaterUse.Value / 1000000D, 0D))
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
