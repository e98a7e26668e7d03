<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Tailings ponds</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Tailings ponds<%: ViewData("dateString") %></h2>
    <table>
        <tr><th>Total area</th><td><%: ViewData("area") %> km&sup2;</td><td><%: ViewData("areaAcres") %> acres</td></tr>
        <tr><th>Total volume</th><td><%: ViewData("volumeMillionMetres3") %> million m&sup3;</td><td><%: ViewData("volumeGallons") %> US gallons</td></tr>
        <tr><th></th><td colspan="2"><%: ViewData("volume") %> m&sup3;</td></tr>
    </table>
</asp:Content>
