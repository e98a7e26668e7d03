<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Total production</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Total production</h2>
    <table>
        <tr><th></th><th>Million barrels</th><th>Million m&sup3;</th><th>Year</th></tr>
        <tr><td>Mining</td><td><%: ViewData("mineProduction") %></td><td><%: ViewData("mineProductionM") %></td><td><%: ViewData("mineYear") %></td></tr>
        <tr><td>In situ</td><td><%: ViewData("inSituProduction") %></td><td><%: ViewData("inSituProductionM") %></td><td><%: ViewData("inSituYear") %></td></tr>
    </table>
</asp:Content>
