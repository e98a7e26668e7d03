<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._Listing" %>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h1>Datasets</h1>
    <p>More than one dataset matches the address you followed:</p>
    <ul class="datasets">
    <% For Each d As CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata.Dataset In Model.Datasets %>
        <li>
        <% If d.FILE_TYPE_CODE = "REPORT" Or d.FILE_TYPE_CODE = "STATICREP" Then %>
            <a href="<%: Url.Action("Details", "Dataset", New With {.id = d.DATASET_ID}) %>"><%: d.TITLE %></a>
        <% Else %>
            <a href="<%: If(d.URL.StartsWith("http"), d.URL, Url.Content("~/" & d.URL)) %>"><%: d.TITLE %></a>
        <% End If %>
            <p><%: d.ABSTRACT %></p>
        </li>
    <% Next %>
    </ul>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
