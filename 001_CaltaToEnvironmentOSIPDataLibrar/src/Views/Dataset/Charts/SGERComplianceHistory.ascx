<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- SGER compliance history of one project (SGERComplianceSummary, ProjectId; number C30): how the
     required reductions were met each year, stacked by means, against the reductions required. --%>
<% Dim summary As SGERComplianceSummary = Model.Data
   If summary.Summaries Is Nothing OrElse summary.Summaries.Count = 0 Then %>
<p class="noData">No SGER compliance reported for <%: summary.ProjectName %>.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(summary.ProjectName & ": SGER Compliance")
       chart.Titles.Add("Tonnes CO2 equivalent")
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Tonnes CO2e"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim names As String() = {"Emission reductions", "Cogeneration credits", "Emission performance credits", "Offsets", "Fund credits"}
       Dim means As New List(Of Series)
       For i As Integer = 0 To names.Length - 1
           Dim s As Series = chart.Series.Add(names(i))
           s.ChartType = SeriesChartType.StackedColumn
           s.Color = Model.Colors(i)
           s.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N0} t"
           means.Add(s)
       Next
       Dim required As Series = chart.Series.Add("Reductions required")
       required.ChartType = SeriesChartType.Line
       required.Color = Model.Colors(5)
       required.BorderWidth = 2
       required.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N0} t"
       For Each y As ixdelia.osip.data.OilSandsApi.YearlySummaryByProject In summary.Summaries.OrderBy(Function(r) r.Year)
           Dim label As String = y.Year.ToString()
           means(0).Points.AddXY(label, If(y.EmissionsNetCompliance, 0D))
           means(1).Points.AddXY(label, If(y.CogenEfficiencyCredit, 0D))
           means(2).Points.AddXY(label, If(y.EPCsRetired, 0))
           means(3).Points.AddXY(label, If(y.OffsetsSubmitted, 0))
           means(4).Points.AddXY(label, If(y.FundCreditsPurchased, 0))
           required.Points.AddXY(label, y.CreditsRequired)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
