<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Greenhouse gas emissions of one project by year (GHGEmissionHistorySummary, ProjectId; number
     C32): SGER years split into production and electricity, SGRR years as their total. --%>
<% Dim summary As GHGEmissionHistorySummary = Model.Data
   If summary.YearlyValues Is Nothing OrElse summary.YearlyValues.Count = 0 Then %>
<p class="noData">No greenhouse gas emissions reported for <%: summary.ProjectName %>.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(summary.ProjectName & ": Greenhouse Gas Emissions")
       chart.Titles.Add("Tonnes CO2 equivalent")
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Tonnes CO2e"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim production As Series = chart.Series.Add("Production (SGER)")
       Dim electricity As Series = chart.Series.Add("Electricity (SGER)")
       Dim sgrr As Series = chart.Series.Add("Total (SGRR)")
       Dim index As Integer = 0
       For Each s As Series In chart.Series
           s.ChartType = SeriesChartType.StackedColumn
           s.Color = Model.Colors(index)
           s.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N0} t"
           index += 1
       Next
       For Each h As CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.GHGEmissionHistory In summary.YearlyValues
           production.Points.AddXY(h.Year.ToString(), h.SGERProduction)
           electricity.Points.AddXY(h.Year.ToString(), h.SGERElectricity)
           sgrr.Points.AddXY(h.Year.ToString(), h.SGRRTotal)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
