<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Empty.Master" Inherits="System.Web.Mvc.ViewPage(Of String)" %>
<%-- The message of a chart or grid that could not be shown (ChartByNumber: Chart master, GridByNumber: Empty master). --%>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <div class="viewError"><%: Model %></div>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
