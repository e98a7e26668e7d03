<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage(Of ixdelia.osip.lightboxserver.ChemicalMeasurementModel)" %>
<%-- Readings of one air quality station at one time: current (AQHI service) or, when the station has none, archived. --%>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server"><%: ViewData("stationName") %></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2><%: ViewData("stationName") %></h2>
    <p><%: If(If(CStr(ViewData("type")), "").ToLower() = "current", "Current readings", "Archived readings") %> of <%: Model.DateTimeStamp.ToString("MMMM d, yyyy h:mm tt") %></p>
    <table>
        <tr><th>Parameter</th><th>Reading</th><th>Objective</th></tr>
        <% For Each measurement As ChemicalMeasurement In Model.ChemicalMeasurements %>
        <tr><td><%: measurement.ParameterName %></td><td><%: measurement.MeasurementDisplay %></td><td><%: measurement.ObjectiveDisplay %></td></tr>
        <% Next %>
    </table>
</asp:Content>
