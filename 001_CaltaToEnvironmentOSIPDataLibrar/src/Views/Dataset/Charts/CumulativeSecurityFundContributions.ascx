<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation" %>
<%-- Cumulative contributions to the reclamation security fund: one line per project group
     (List(Of CumulativeSecurityFundContribution) with ProjectGroup). --%>
<% Dim funds As List(Of CumulativeSecurityFundContribution) = Model.Data
   If funds.Count = 0 Then %>
<p class="noData">No security fund contributions.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(Model.DatasetView.View.Name)
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Dollars"
       area.AxisY.LabelStyle.Format = "N0"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim index As Integer = 0
       For Each g As IGrouping(Of String, CumulativeSecurityFundContribution) In funds.GroupBy(Function(f) f.ProjectGroup.ProjectGroupName).OrderBy(Function(n) n.Key)
           Dim series As Series = chart.Series.Add(g.Key)
           series.ChartType = SeriesChartType.Line
           series.BorderWidth = 2
           series.Color = Model.Colors(index Mod Model.Colors.Count)
           series.ToolTip = "#SERIESNAME #AXISLABEL: $#VALY{N0}"
           For Each f As CumulativeSecurityFundContribution In g.OrderBy(Function(c) c.Year)
               series.Points.AddXY(f.Year.ToString(), f.Value)
           Next
           index += 1
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
