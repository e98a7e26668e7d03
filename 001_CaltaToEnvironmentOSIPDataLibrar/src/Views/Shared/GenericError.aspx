<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._GenericError" %>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h1>Sorry, an error occurred</h1>
    <p>The data library could not complete your request. Please try again later.</p>
    <p><a href="<%= Url.Action("Index", "Browser") %>">Back to the data browser</a></p>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
