<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions" %>
<%-- Greenhouse gas emissions of the largest emitters and Canada in the latest year (EmissionsByCountry),
     largest first. --%>
<% Dim emissions As EmissionsByCountry = Model.Data
   Dim chart As New Chart()
   chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
   chart.Height = System.Web.UI.WebControls.Unit.Pixel(400)
   chart.Titles.Add("International Greenhouse Gas Emissions, " & emissions.Year)
   chart.Titles.Add(emissions.Source)
   Dim area As ChartArea = chart.ChartAreas.Add("Countries")
   area.AxisY.Title = emissions.Unit
   Dim series As Series = chart.Series.Add("Emissions")
   series.ChartType = SeriesChartType.Bar
   series.Color = Model.Colors(0)
   series.ToolTip = "#AXISLABEL: #VALY{N0} " & emissions.Unit
   For Each c As CountryEmission In emissions.CountryEmissions.OrderBy(Function(x) x.Emissions)
       Dim index As Integer = series.Points.AddXY(c.Country, c.Emissions)
       If c.Country = "Canada" Then series.Points(index).Color = Model.Colors(2)
   Next
   Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
