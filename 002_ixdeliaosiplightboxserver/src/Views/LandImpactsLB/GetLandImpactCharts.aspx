<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Land impact</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h3><%: ViewData("projectTableTitle") %></h3>
    <iframe src="<%: ViewData("projectTable") %>" width="705" height="370" frameborder="0"></iframe>
    <h3><%: ViewData("projectGraphTitle") %></h3>
    <iframe src="<%: ViewData("projectGraph") %>" width="705" height="370" frameborder="0" scrolling="no"></iframe>
    <h3><%: ViewData("yearTableTitle") %></h3>
    <iframe src="<%: ViewData("yearTable") %>" width="705" height="370" frameborder="0"></iframe>
    <h3><%: ViewData("yearGraphTitle") %></h3>
    <iframe src="<%: ViewData("yearGraph") %>" width="705" height="370" frameborder="0" scrolling="no"></iframe>
</asp:Content>
