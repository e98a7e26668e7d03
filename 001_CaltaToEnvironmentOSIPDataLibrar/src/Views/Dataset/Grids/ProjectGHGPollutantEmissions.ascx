<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Greenhouse gas emissions of one project's SGER/SGRR facilities by gas and reporting year
     (List(Of ProjectEmission), ProjectId), tonnes CO2 equivalent. --%>
<% Dim emissions As List(Of ProjectEmission) = Model.Data
   If emissions.Count = 0 Then %>
<p class="noData">No specified gas emissions reported for this project.</p>
<% Else %>
<p><%: emissions(0).CompanyName %>: <%: emissions(0).ProjectName %> (tonnes CO2 equivalent)</p>
<table class="grid">
    <tr><th>Year</th><th>Carbon dioxide</th><th>Methane</th><th>Nitrous oxide</th><th>Hydrofluorocarbons</th><th>Perfluorocarbons</th><th>Sulphur hexafluoride</th><th>Total</th></tr>
<% For Each e As ProjectEmission In emissions.OrderBy(Function(x) x.Year) %>
    <tr><td><%: e.Year %></td><td><%: String.Format("{0:#,##0}", e.CarbonDioxide) %></td><td><%: String.Format("{0:#,##0}", e.Methane) %></td><td><%: String.Format("{0:#,##0}", e.NitrousOxide) %></td><td><%: String.Format("{0:#,##0}", e.Hydrofluorocarbons) %></td><td><%: String.Format("{0:#,##0}", e.Perfluorocarbons) %></td><td><%: String.Format("{0:#,##0}", e.SulfurHexafluoride) %></td><td><%: String.Format("{0:#,##0}", e.Total) %></td></tr>
<% Next %>
</table>
<% End If %>
