<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Exceedance counts (ExceedanceSummary) of each station, pollutant and collection period; a count
     of Nothing means the archive has no readings of that combination. --%>
<% Dim summary As ExceedanceSummary = Model.Data %>
<p>Readings above the objectives<%: If(summary.From.HasValue, " from " & summary.From.Value.ToString("yyyy-MM-dd"), "") %><%: If(summary.To.HasValue, " to " & summary.To.Value.ToString("yyyy-MM-dd"), "") %></p>
<table class="grid">
    <tr><th>Station</th><th>Pollutant</th><th>Period</th><th>Exceedances</th></tr>
<% For Each e As AQExceedanceCount In summary.Exceedances %>
    <tr><td><%: e.Station %></td><td><%: e.Pollutant %></td><td><%: e.Period %></td><td><%: If(e.Count.HasValue, e.Count.Value.ToString(), "no readings") %></td></tr>
<% Next %>
</table>
