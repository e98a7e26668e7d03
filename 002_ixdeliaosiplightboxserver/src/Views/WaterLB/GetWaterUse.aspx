<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Water use</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Water use</h2>
    <h3>Average water use per barrel</h3>
    <table>
        <tr><th></th><th>Barrels of water per barrel</th><th>Year</th></tr>
        <tr><td>Mining, fresh water per barrel of crude</td><td><%: ViewData("AverageMineFreshWaterPerBarrelCrude") %></td><td><%: ViewData("AverageMineFreshWaterPerBarrelCrudeYear") %></td></tr>
        <tr><td>In situ, fresh water per barrel of bitumen</td><td><%: ViewData("AverageInSituFreshWaterPerBarrelBitumen") %></td><td><%: ViewData("AverageInSituFreshWaterPerBarrelBitumenYear") %></td></tr>
        <tr><td>In situ, brackish water per barrel of bitumen</td><td><%: ViewData("AverageInSituBrackishWaterPerBarrelBitumen") %></td><td><%: ViewData("AverageInSituBrackishWaterPerBarrelBitumenYear") %></td></tr>
        <tr><td>Integrated in situ, fresh water per barrel of crude</td><td><%: ViewData("AverageIntegratedInSituFreshWaterPerBarrelCrude") %></td><td></td></tr>
        <tr><td>Integrated in situ, brackish water per barrel of crude</td><td><%: ViewData("AverageIntegratedInSituBrackishWaterPerBarrelCrude") %></td><td><%: ViewData("AverageIntegratedInSituBrackishWaterPerBarrelCrudeYear") %></td></tr>
        <tr><td>Upgrading, fresh water per barrel of crude</td><td><%: ViewData("AverageUpgraderFreshWaterPerBarrelCrude") %></td><td><%: ViewData("AverageUpgraderFreshWaterPerBarrelCrudeYear") %></td></tr>
    </table>
    <h3>Total fresh water use</h3>
    <table>
        <tr><th></th><th>Million m&sup3;</th><th>Year</th></tr>
        <tr><td>Mining</td><td><%: ViewData("totalMineWater") %></td><td><%: ViewData("totalMineWaterYear") %></td></tr>
        <tr><td>In situ</td><td><%: ViewData("totalInSituWater") %></td><td><%: ViewData("totalInSituWaterYear") %></td></tr>
        <tr><td>Upgrading</td><td><%: ViewData("totalUpgraderWater") %></td><td><%: ViewData("totalUpgraderWaterYear") %></td></tr>
    </table>
</asp:Content>
