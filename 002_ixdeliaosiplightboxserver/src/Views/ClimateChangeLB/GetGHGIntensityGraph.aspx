<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Greenhouse gas emissions intensity</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Greenhouse gas emissions intensity</h2>
    <% If String.Equals(CStr(ViewData("isCogen")), "true", StringComparison.OrdinalIgnoreCase) Then %>
    <p class="cogen">This project generates electricity by cogeneration.</p>
    <% End If %>
    <iframe src="<%: ViewData("graphURL") %>" width="705" height="365" frameborder="0" scrolling="no"></iframe>
</asp:Content>
