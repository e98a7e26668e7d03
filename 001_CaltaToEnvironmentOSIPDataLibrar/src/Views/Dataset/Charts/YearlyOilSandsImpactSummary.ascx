<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="Microsoft.VisualBasic" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Land impact by year (C18): all projects' land of each report year, stacked by its state, in the
     unit of the Unit parameter (YearlyCurrentReclamationSummary). --%>
<% Dim summary As YearlyCurrentReclamationSummary = Model.Data
   If summary.Records Is Nothing OrElse summary.Records.Count = 0 Then %>
<p class="noData">No land reclamation reports.</p>
<% Else
       Dim fields As String() = {"Cleared", "DisturbedMinePlant", "ReadyForReclamation", "SoilsPlaced", "TemporaryRecTerrestrial", "PermanentRecTerrestrial", "PermanentRecWetlandsAquatics", "Certified"}
       Dim labels As String() = {"Cleared", "Disturbed (mine and plant)", "Ready for reclamation", "Soils placed", "Temporary reclamation", "Permanent reclamation (terrestrial)", "Permanent reclamation (wetlands and aquatic)", "Certified"}
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(400)
       chart.Titles.Add(Model.DatasetView.View.Name)
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = CStr(Choose(CInt(summary.Unit), "Hectares", "Square kilometres", "Acres", "Square miles"))
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       For i As Integer = 0 To fields.Length - 1
           Dim series As Series = chart.Series.Add(labels(i))
           series.ChartType = SeriesChartType.StackedColumn
           series.Color = Model.Colors(i)
           series.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N2}"
           For Each r As YearlyReclamationSummary In summary.Records.OrderBy(Function(y) y.ReportYear)
               series.Points.AddXY(r.ReportYear.ToString(), CType(CallByName(r, fields(i), CallType.Get), Decimal?))
           Next
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
