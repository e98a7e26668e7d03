<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Yearly production of one project in m3 (ProductionHistory). --%>
<% Dim history As ProductionHistory = Model.Data
   If history.ProductionData Is Nothing OrElse history.ProductionData.Count = 0 Then %>
<p class="noData">No production reported for this project.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(history.ProjectName & ": " & history.Product)
       If history.FrothTreatment Then chart.Titles.Add("Production is prior to froth treatment")
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "m³"
       Dim series As Series = chart.Series.Add("Production")
       series.ChartType = SeriesChartType.Column
       series.Color = Model.Colors(0)
       series.ToolTip = "#AXISLABEL: #VALY{N0} m³"
       For Each p As YearlyProduction In history.ProductionData.OrderBy(Function(x) x.Year)
           series.Points.AddXY(p.Year.ToString(), p.ProductionValue)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
