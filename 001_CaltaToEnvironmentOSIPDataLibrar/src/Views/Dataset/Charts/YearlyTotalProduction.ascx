<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%@ Import Namespace="System.Web.UI.DataVisualization.Charting" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi" %>
<%-- Total oil sands production of each year by kind, in barrels (YearlyProductionTotals). --%>
<% Dim totals As CaltaTo.Environment.OSIP.DataLibrary.YearlyProductionTotals = Model.Data
   If totals.ProductionData Is Nothing OrElse totals.ProductionData.Count = 0 Then %>
<p class="noData">No production totals.</p>
<% Else
       Dim chart As New Chart()
       chart.Width = System.Web.UI.WebControls.Unit.Pixel(720)
       chart.Height = System.Web.UI.WebControls.Unit.Pixel(360)
       chart.Titles.Add(totals.ProjectName)
       Dim area As ChartArea = chart.ChartAreas.Add("Years")
       area.AxisY.Title = "Barrels"
       Dim legend As Legend = chart.Legends.Add("Legend")
       legend.Docking = Docking.Bottom
       Dim names As String() = {"Mining bitumen", "Thermal in situ bitumen", "Primary bitumen", "Synthetic crude oil"}
       For i As Integer = 0 To names.Length - 1
           Dim series As Series = chart.Series.Add(names(i))
           series.ChartType = SeriesChartType.Column
           series.Color = Model.Colors(i)
           series.ToolTip = "#SERIESNAME, #AXISLABEL: #VALY{N0} bbl"
       Next
       For Each t As YearlyTotalProduction In totals.ProductionData
           chart.Series(0).Points.AddXY(t.Year, t.TotalMiningBitumenBBL)
           chart.Series(1).Points.AddXY(t.Year, t.TotalThermalInSituBitumenBBL)
           chart.Series(2).Points.AddXY(t.Year, t.TotalPrimaryBitumenBBL)
           chart.Series(3).Points.AddXY(t.Year, t.TotalSyntheticCrudeOilBBL)
       Next
       Model.FormatChart(chart) %>
<% chart.RenderControl(New HtmlTextWriter(ViewContext.Writer)) %>
<p class="note"><%: totals.FrothTreatmentProjectNames %></p>
<% End If %>
