<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions" %>
<%-- Alberta's greenhouse gas emissions by economic sector in the latest inventory year (EmissionsBySector). --%>
<% Dim emissions As EmissionsBySector = Model.Data
   Dim chart As New Chart()
   chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
   chart.Height = System.Web.UI.WebControls.Unit.Pixel(400)
   chart.Titles.Add("Alberta Greenhouse Gas Emissions by Sector, " & emissions.Year)
   chart.Titles.Add(emissions.Source & " (" & emissions.Unit & ", total " & emissions.SectorValues.Sum(Function(s) s.Emissions).ToString("N0") & ")")
   chart.ChartAreas.Add("Sectors")
   Dim legend As Legend = chart.Legends.Add("Legend")
   legend.Docking = Docking.Right
   Dim series As Series = chart.Series.Add("Sectors")
   series.ChartType = SeriesChartType.Pie
   series.LegendText = "#AXISLABEL"
   series.ToolTip = "#AXISLABEL: #VALY{N0} " & emissions.Unit
   chart.PaletteCustomColors = Model.Colors.ToArray()
   For Each s As SectorEmission In emissions.SectorValues
       series.Points(series.Points.AddXY(s.Sector, s.Emissions)).Label = "#PERCENT{P0}"
   Next
   Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
