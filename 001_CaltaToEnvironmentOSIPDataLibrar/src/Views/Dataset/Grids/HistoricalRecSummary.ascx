<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation" %>
<%-- Disturbed and reclaimed land of each project and report year, in hectares
     (List(Of HistoricalReclamationSummary)). --%>
<% Dim history As List(Of HistoricalReclamationSummary) = Model.Data
   If history.Count = 0 Then %>
<p class="noData">No land reclamation reports.</p>
<% Else %>
<table class="grid">
    <tr><th>Project</th><th>Year</th><th>Disturbed (ha)</th><th>Reclaimed (ha)</th><th>Certified (ha)</th><th>Active (ha)</th><th>Reclaimed (%)</th><th>Disturbed in the year (ha)</th><th>Reclaimed in the year (ha)</th><th>Net disturbed in the year (ha)</th></tr>
<% For Each h As HistoricalReclamationSummary In history %>
    <tr><td><%: h.ProjectName %></td><td><%: h.ReportYear %></td><td><%: String.Format("{0:#,##0.#}", h.Disturbed) %></td><td><%: String.Format("{0:#,##0.#}", h.Reclaimed) %></td><td><%: String.Format("{0:#,##0.#}", h.Certified) %></td><td><%: String.Format("{0:#,##0.#}", h.Active) %></td><td><%: String.Format("{0:0.0}", h.PercentReclaimed) %></td><td><%: String.Format("{0:#,##0.#}", h.AnnualDisturbed) %></td><td><%: String.Format("{0:#,##0.#}", h.AnnualReclaimed) %></td><td><%: String.Format("{0:#,##0.#}", h.NetDisturbed) %></td></tr>
<% Next %>
</table>
<% End If %>
