<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <%= Html.InjectHtml("~/Content/" & ViewData("contentPage")) %>
    <p class="modified">Last modified: <%: ViewData("modifiedDate") %></p>
</asp:Content>
