<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="System.Web.Mvc.ViewPage(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%-- One grid on its own page (GridByNumber); its pager links repeat the address with another Page. --%>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h2><%: Model.DatasetView.View.Name %></h2>
    <div class="grid"><% Html.RenderPartial(Model.ViewName, Model) %></div>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
