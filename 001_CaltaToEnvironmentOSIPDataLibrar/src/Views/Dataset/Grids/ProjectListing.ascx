<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Every oil sands project with the figures of its latest reported year (List(Of ProjectInformation)). --%>
<% Dim projects As List(Of ProjectInformation) = Model.Data
   If projects.Count = 0 Then %>
<p class="noData">No projects.</p>
<% Else %>
<table class="grid">
    <tr><th>Operator</th><th>Project</th><th>Includes</th><th>Type</th><th>Status</th><th>Production (m³)</th><th>Water used (m³)</th><th>Water per barrel</th><th>GHG emissions (t)</th><th>GHG per barrel (t)</th></tr>
<% For Each p As ProjectInformation In projects.OrderBy(Function(x) x.Operator).ThenBy(Function(x) x.Name) %>
    <tr><td><%: p.Operator %></td><td><%: p.Name %></td><td><%: p.Includes %></td><td><%: p.Type %></td><td><%: p.Status %></td><td><%: p.TotalProduction.ToString("N0") %></td><td><%: p.TotalWaterUsed.ToString("N0") %></td><td><%: p.WaterUsedPerBarrel.ToString("N2") %></td><td><%: p.TotalGHGEmissions.ToString("N0") %></td><td><%: p.EmissionsPerBarrel.ToString("N4") %></td></tr>
<% Next %>
</table>
<% End If %>
