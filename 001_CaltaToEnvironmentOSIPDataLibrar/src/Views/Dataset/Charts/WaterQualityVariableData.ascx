<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- The samples of one water quality variable at one river or lake station, by sample date; a
     sample without a value of the variable is left out of the line. --%>
<% Dim quality As StationWaterQuality = Model.Data
   If quality.Values Is Nothing OrElse quality.Values.Count = 0 Then %>
<p class="noData">No samples at this station.</p>
<% Else
       Dim unit As String = If(String.IsNullOrEmpty(quality.Unit), "", " (" & quality.Unit & ")")
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(quality.StationName & ": " & quality.VariableName)
       chart.Titles.Add(quality.Values.First().SampleDate.ToString("yyyy-MM-dd") & " to " & quality.Values.Last().SampleDate.ToString("yyyy-MM-dd"))
       Dim area As ChartArea = chart.ChartAreas.Add("Samples")
       area.AxisX.LabelStyle.Format = "yyyy-MM-dd"
       area.AxisY.Title = quality.VariableName & unit
       Dim series As Series = chart.Series.Add(quality.VariableName)
       series.ChartType = SeriesChartType.Line
       series.Color = Model.Colors(3)
       series.BorderWidth = 2
       series.ToolTip = "#VALX{yyyy-MM-dd}: #VALY" & unit
       For Each v As WaterQualityValue In quality.Values.Where(Function(s) s.Value.HasValue)
           series.Points.AddXY(v.SampleDate, v.Value.Value)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<% End If %>
