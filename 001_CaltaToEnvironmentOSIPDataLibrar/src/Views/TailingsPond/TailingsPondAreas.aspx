<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Modal.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Tailings pond areas</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="cphHeadSection" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="MainContent" runat="server">
<div class="tailingsPondAreas">
    <h1>Tailings pond areas</h1>
    <p>Tailings ponds hold the water, sand, clay and residual bitumen left after bitumen is extracted from mined oil sands.</p>
    <p>The areas shown on the map are the outlines of the tailings ponds of each oil sands mine, as reported by the operators.
       The total area and the volume of mature fine tailings of every pond are listed in the map's tailings ponds layer.</p>
</div>
</asp:Content>
