<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions" %>
<%-- Facility-reported greenhouse gas emissions by province in the latest year (List(Of ProvincialEmission),
     the provider's Grand Total row last), kilotonnes CO2 equivalent. --%>
<% Dim rows As List(Of ProvincialEmission) = Model.Data %>
<p>Reporting year <%: rows(0).Year %> (kilotonnes CO2 equivalent)</p>
<table class="grid">
    <tr><th>Province or territory</th><th>Facilities</th><th>CO2</th><th>CH4</th><th>N2O</th><th>HFCs</th><th>PFCs</th><th>SF6</th><th>Total</th></tr>
<% For Each p As ProvincialEmission In rows %>
    <tr<%= If(p.ProvinceAbbreviation = "GT", " class=""total""", "") %>><td><%: p.Province %></td><td><%: p.NumberOfFacilities %></td><td><%: String.Format("{0:#,##0}", p.CarbonDioxide) %></td><td><%: String.Format("{0:#,##0}", p.Methane) %></td><td><%: String.Format("{0:#,##0}", p.NitrousOxide) %></td><td><%: String.Format("{0:#,##0}", p.Hydrofluorocarbons) %></td><td><%: String.Format("{0:#,##0}", p.Perfluorocarbons) %></td><td><%: String.Format("{0:#,##0}", p.SulfurHexafluoride) %></td><td><%: String.Format("{0:#,##0}", p.Total) %></td></tr>
<% Next %>
</table>
