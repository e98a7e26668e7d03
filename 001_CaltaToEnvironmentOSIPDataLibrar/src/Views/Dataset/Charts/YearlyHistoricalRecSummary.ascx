<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="Microsoft.VisualBasic" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- All projects' disturbed, reclaimed and certified land of each report year, in hectares
     (List(Of YearlyHistoricalReclamationSummary), in year order). --%>
<% Dim years As List(Of YearlyHistoricalReclamationSummary) = Model.Data
   If years.Count = 0 Then %>
<p class="noData">No land reclamation reports.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(Model.DatasetView.View.Name)
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Hectares"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim names As String() = {"Disturbed", "Reclaimed", "Certified"}
       For i As Integer = 0 To names.Length - 1
           Dim series As Series = chart.Series.Add(names(i))
           series.ChartType = SeriesChartType.Line
           series.BorderWidth = 2
           series.Color = Model.Colors(i)
           series.ToolTip = "#SERIESNAME #AXISLABEL: #VALY{N1} ha"
           For Each y As YearlyHistoricalReclamationSummary In years
               series.Points.AddXY(y.ReportYear.ToString(), CType(CallByName(y, names(i), CallType.Get), Decimal?))
           Next
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
