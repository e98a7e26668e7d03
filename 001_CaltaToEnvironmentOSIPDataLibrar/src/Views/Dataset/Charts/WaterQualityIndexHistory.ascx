<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService" %>
<%-- The water quality indices chosen (IndiciesToShow) of one station by period, each column in the
     colour of its rating, with the ratings' ranges below. --%>
<% Dim history As StationWaterQualityIndexHistory = Model.Data
   If history.Records Is Nothing OrElse history.Records.Count = 0 Then %>
<p class="noData">No water quality index history for this station.</p>
<% Else
       Dim shown As New List(Of String)
       If history.IndiciesToShow.ShowWaterQualityIndex Then shown.Add("Water Quality")
       If history.IndiciesToShow.ShowBacterialIndex Then shown.Add("Bacterial")
       If history.IndiciesToShow.ShowMetalsIndex Then shown.Add("Metals")
       If history.IndiciesToShow.ShowNutrientIndex Then shown.Add("Nutrient")
       If history.IndiciesToShow.ShowPesticideIndex Then shown.Add("Pesticide")
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(If(history.StationName, "") & ": Water Quality Index")
       Dim area As ChartArea = chart.ChartAreas.Add("Index")
       area.AxisY.Title = "Index"
       area.AxisY.Minimum = 0
       area.AxisY.Maximum = 100
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim index As Integer = 0
       For Each name As String In shown
           Dim series As Series = chart.Series.Add(name)
           series.ChartType = SeriesChartType.Column
           series.Color = Model.Colors(index Mod Model.Colors.Count)
           For Each r As WaterQualityRecord In history.Records.OrderBy(Function(x) x.PeriodStartYear)
               Dim value As Decimal? = Nothing
               Dim code As String = Nothing
               Select Case name
                   Case "Water Quality" : value = r.WaterQualityIndex : code = r.WaterQualityIndexRatingCode
                   Case "Bacterial" : value = r.BacterialIndex : code = r.BacterialRatingCode
                   Case "Metals" : value = r.MetalsIndex : code = r.MetalsRatingCode
                   Case "Nutrient" : value = r.NutrientsIndex : code = r.NutrientsRatingCode
                   Case "Pesticide" : value = r.PesticidesIndex : code = r.PesticidesRatingCode
               End Select
               Dim i As Integer = series.Points.AddXY(r.PeriodAbbreviation, value)
               Dim rating As WaterQualityRating = history.Ratings.FirstOrDefault(Function(x) x.Code = code)
               If rating IsNot Nothing Then
                   series.Points(i).ToolTip = name & " " & r.Period & ": #VALY{N1} (" & rating.Name & ")"
                   If shown.Count = 1 Then series.Points(i).Color = System.Drawing.ColorTranslator.FromHtml(rating.WebColor)
               End If
           Next
           index += 1
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<p class="ratings">
<% For Each rating As WaterQualityRating In history.Ratings %>
    <span style="border-left: 1em solid <%: rating.WebColor %>; padding-left: 0.3em; margin-right: 1em;"><%: rating.Name %> (<%: rating.MinValue %>-<%: rating.MaxValue %>)</span>
<% Next %>
</p>
<% End If %>
