<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Land considered permanently reclaimed in each report year, stacked by the age of the
     reclamation (List(Of YearlyPermanentReclamation)). --%>
<% Dim recs As List(Of YearlyPermanentReclamation) = Model.Data
   If recs.Count = 0 Then %>
<p class="noData">No permanent reclamation reported.</p>
<% Else
       Dim years As List(Of Integer) = recs.Select(Function(r) r.Year).Distinct().OrderBy(Function(y) y).ToList()
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(Model.DatasetView.View.Name)
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Hectares"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim index As Integer = 0
       For Each g As IGrouping(Of Integer, YearlyPermanentReclamation) In recs.GroupBy(Function(r) r.Age).OrderBy(Function(a) a.Key)
           Dim series As Series = chart.Series.Add("Age " & g.Key & If(g.Key = 1, " year", " years"))
           series.ChartType = SeriesChartType.StackedColumn
           series.Color = Model.Colors(index Mod Model.Colors.Count)
           series.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N1} ha"
           For Each y As Integer In years
               Dim ofYear As YearlyPermanentReclamation = g.FirstOrDefault(Function(r) r.Year = y)
               series.Points.AddXY(y.ToString(), If(ofYear Is Nothing, 0D, ofYear.PermanentReclamation))
           Next
           index += 1
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
