<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage(Of ixdelia.osip.lightboxserver.EnforcementItems)" %>
<%-- The stylesheet name comes in the model; it is put into ViewData here, in the title, which the master renders before its stylesheet link. --%>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server"><% ViewData("cssPage") = Model.CssPage %>Enforcements</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Enforcements</h2>
    <% If Model.Enforcements.Count = 0 Then %>
    <p>No enforcement actions.</p>
    <% Else %>
    <table>
        <tr><th>Date</th><th>Penalty</th><th>Legislation</th><th>Summary</th></tr>
        <% For Each enf As ixdelia.osip.lightboxserver.EnforcementItems.Enforcement In Model.Enforcements %>
        <tr>
            <td><%: enf.StatusDate.ToString("yyyy-MM-dd") %></td>
            <td>$<%: enf.PenaltyAmount.ToString("N0") %></td>
            <td><%: enf.Legislation %></td>
            <td><%: enf.Summary %></td>
        </tr>
        <% Next %>
    </table>
    <% End If %>
</asp:Content>
