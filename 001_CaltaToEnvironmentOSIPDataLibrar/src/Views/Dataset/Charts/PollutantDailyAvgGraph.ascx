<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%-- Daily pollutant averages: the same PollutantTrend as the readings, drawn by the same chart. --%>
<% Html.RenderPartial("Charts/PollutantTrendBarGraph", Model) %>
