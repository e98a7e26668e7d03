<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Fresh water used by each oil sands mine and what is left of its allocation, each year
     (List(Of YearlyWaterAllocationAndUse); m3 in the services, shown in million m3). --%>
<% Dim rows As List(Of YearlyWaterAllocationAndUse) = Model.Data
   If rows.Count = 0 Then %>
<p class="noData">No water allocation and use.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(260 * rows.Select(Function(r) r.Project).Distinct().Count())
       chart.Titles.Add(Model.DatasetView.View.Name)
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       For Each g As IGrouping(Of String, YearlyWaterAllocationAndUse) In rows.GroupBy(Function(r) r.Operator & " - " & r.Project)
           Dim area As ChartArea = chart.ChartAreas.Add(g.Key)
           area.AxisY.Title = "Million m³"
           Dim used As Series = chart.Series.Add(g.Key & ": used")
           Dim unused As Series = chart.Series.Add(g.Key & ": allocation not used")
           used.ChartArea = g.Key
           unused.ChartArea = g.Key
           used.ChartType = SeriesChartType.StackedColumn
           unused.ChartType = SeriesChartType.StackedColumn
           used.Color = Model.Colors(0)
           unused.Color = Model.LightColors(0)
           used.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N2}"
           unused.ToolTip = used.ToolTip
           For Each r As YearlyWaterAllocationAndUse In g.OrderBy(Function(x) x.Year)
               used.Points.AddXY(r.Year.ToString(), r.UseValue / 1000000D)
               unused.Points.AddXY(r.Year.ToString(), r.ChartAllocatedValue / 1000000D)
           Next
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
