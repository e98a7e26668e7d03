<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._NotFound" %>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h1>Dataset not found</h1>
    <p>No dataset matches the address you followed.</p>
    <p><a href="<%= Url.Action("Index", "Browser") %>">Search the data browser</a></p>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
