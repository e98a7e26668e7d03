<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Compliance history</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Compliance history</h2>
    <iframe src="<%: ViewData("graphURL") %>" width="705" height="365" frameborder="0" scrolling="no"></iframe>
</asp:Content>
