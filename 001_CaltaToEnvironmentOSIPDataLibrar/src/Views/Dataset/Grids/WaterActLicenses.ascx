<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Water Act licences of the active and approved projects (List(Of ProjectWaterLicenseLink)). --%>
<% Dim licences As List(Of ProjectWaterLicenseLink) = Model.Data
   If licences.Count = 0 Then %>
<p class="noData">No water licences.</p>
<% Else %>
<table class="grid">
    <tr><th>Operator</th><th>Project</th><th>Includes</th><th>Industry type</th><th>Status</th><th>Licence</th></tr>
<% For Each l As ProjectWaterLicenseLink In licences.OrderBy(Function(x) x.Operator).ThenBy(Function(x) x.ProjectName) %>
    <tr><td><%: l.Operator %></td><td><%: l.ProjectName %></td><td><%: l.Includes %></td><td><%: l.IndustryType %></td><td><%: l.Status %></td><td><a href="<%: l.Link %>"><%: l.LicenseNumber %></a></td></tr>
<% Next %>
</table>
<% End If %>
