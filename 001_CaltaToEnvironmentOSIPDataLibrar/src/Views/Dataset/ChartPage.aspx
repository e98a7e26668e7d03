<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="System.Web.Mvc.ViewPage(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ChartModel)" %>
<%-- One chart on its own page: ChartById (default master) and ChartByNumber (Chart master). --%>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server"></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h2><%: Model.DatasetView.View.Name %></h2>
    <div class="chart"><% Html.RenderPartial(Model.ViewName, Model) %></div>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
