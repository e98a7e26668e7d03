<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Greenhouse gas intensity of one project by year (EmissionsIntensityHistory, ProjectId; number
     C31): tonnes CO2 equivalent per thousand barrels produced. --%>
<% Dim history As EmissionsIntensityHistory = Model.Data
   If history.Intensities Is Nothing OrElse history.Intensities.Count = 0 Then %>
<p class="noData">No greenhouse gas intensity reported for <%: history.ProjectName %>.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(history.ProjectName & ": Greenhouse Gas Intensity")
       chart.Titles.Add("Produces " & history.Produces & If(history.FrothTreatment, ", with froth treatment", ""))
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Tonnes CO2e per thousand barrels"
       Dim series As Series = chart.Series.Add("Intensity")
       series.ChartType = SeriesChartType.Column
       series.Color = Model.Colors(0)
       series.ToolTip = "#AXISLABEL: #VALY{N1} t per thousand barrels"
       For Each i As CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.EmissionIntensity In history.Intensities.OrderBy(Function(r) r.Year)
           series.Points.AddXY(i.Year.ToString(), i.Intensity)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
