<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Land considered permanently reclaimed, by project and report year (List(Of PermanentReclamation),
     in year order). --%>
<% Dim recs As List(Of PermanentReclamation) = Model.Data
   If recs.Count = 0 Then %>
<p class="noData">No permanent reclamation reported.</p>
<% Else %>
<table class="grid">
    <tr><th>Year</th><th>Project</th><th>Age of reclamation (years)</th><th>Permanently reclaimed (ha)</th></tr>
<% For Each r As PermanentReclamation In recs %>
    <tr><td><%: r.Year %></td><td><%: r.Project %></td><td><%: r.Age %></td><td><%: String.Format("{0:#,##0.#}", r.PermanentReclamation) %></td></tr>
<% Next %>
</table>
<% End If %>
