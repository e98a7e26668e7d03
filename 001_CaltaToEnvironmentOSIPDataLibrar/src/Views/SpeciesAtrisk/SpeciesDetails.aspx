<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Modal.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._SpeciesDetails" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCode" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server"><%: Model.SpeciesName %></asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="cphHeadSection" runat="server"></asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="MainContent" runat="server">
<div class="speciesDetails">
    <h1>
        <svg class="speciesIcon" width="24" height="24" viewBox="0 0 24 24"><path d="<%: Model.SpeciesIconSvgPath %>" /></svg>
        <%: Model.SpeciesName %>
    </h1>
    <% If Model.SpeciesHerdData IsNot Nothing Then %>
    <div class="herd">
        <h2><%: Model.SpeciesHerdData.HerdName %> herd</h2>
        <p>Alberta status: <span style="color:<%: Model.SpeciesHerdData.StatusColourCode %>"><%: Model.SpeciesHerdData.AlbertaMostRecentStatus %></span> (<%: Model.SpeciesHerdData.AlbertaMostRecentStatusYear %>)</p>
        <p>Latest population: <%: Model.HerdLatestPopulation %> (<%: Model.HerdLatestPopulationYear %>)</p>
        <table class="population">
            <tr><th>Year</th><th>Population</th><th>Trend</th></tr>
            <% For Each herdPopulation As SpeciesHerdPopulation In Model.SpeciesHerdPopulationData %>
            <tr><td><%: herdPopulation.PopulationYear %></td><td><%: herdPopulation.Population %></td><td style="background:<%: herdPopulation.StatusColourCode %>"><%: herdPopulation.COSEWICStatus %></td></tr>
            <% Next %>
        </table>
        <ul class="legend">
            <% For Each herdStatus As Status In Model.HerdPopulationStatusColourCodes %>
            <li><span style="background:<%: herdStatus.StatusColourCode %>">&nbsp;&nbsp;</span> <%: herdStatus.StatusName %></li>
            <% Next %>
        </ul>
    </div>
    <% End If %>
    <div class="species">
        <p>Alberta status: <span style="color:<%: Model.SpeciesData.StatusColourCode %>"><%: Model.SpeciesData.AlbertaMostRecentStatus %></span> (<%: Model.SpeciesData.AlbertaMostRecentStatusYear %>)</p>
        <p>COSEWIC status: <span style="color:<%: Model.SpeciesLatestCosewicStatusColour %>"><%: Model.SpeciesLatestCosewicStatus %></span></p>
        <p>Latest population: <%: Model.SpeciesLatestPopulation %> (<%: Model.SpeciesLatestPopulationYear %>)</p>
        <table class="population">
            <tr><th>Year</th><th>Population</th><th>COSEWIC status</th></tr>
            <% For Each population As SpeciesPopulation In Model.SpeciesPopulationData %>
            <tr><td><%: population.PopulationYear %></td><td><%: population.Population %></td><td style="background:<%: population.StatusColourCode %>"><%: population.COSEWICStatus %></td></tr>
            <% Next %>
        </table>
        <p class="source">Source: <%: Model.SpeciesData.GraphSource %></p>
        <ul class="legend">
            <% For Each speciesStatus As Status In Model.SpeciesPopulationStatusColourCodes %>
            <li><span style="background:<%: speciesStatus.StatusColourCode %>">&nbsp;&nbsp;</span> <%: speciesStatus.StatusName %></li>
            <% Next %>
        </ul>
    </div>
    <div class="links">
        <h2>Information</h2>
        <ul>
            <% For Each link As SpeciesEducationLink In Model.SpeciesInformationLinksData %>
            <li class="<%: link.DisplayIconName %>"><a href="<%: link.Url %>" target="_blank"><%: link.LinkName %></a></li>
            <% Next %>
        </ul>
        <h2>Reports and views</h2>
        <ul>
            <% For Each link As SpeciesEducationLink In Model.SpeciesReportAndViewLinksData %>
            <li class="<%: link.DisplayIconName %>"><a href="<%: link.Url %>" target="_blank"><%: link.LinkName %></a></li>
            <% Next %>
        </ul>
        <h2>Videos</h2>
        <ul>
            <% For Each link As SpeciesEducationLink In Model.SpeciesVideoLinksData %>
            <li class="<%: link.DisplayIconName %>">
                <% If link.UrlOrEmbed = "Embed" Then %>
                <iframe title="<%: link.LinkName %>" src="<%: link.EmbedLink %>" width="320" height="180"></iframe>
                <% Else %>
                <a href="<%: link.Url %>" target="_blank"><%: link.LinkName %></a>
                <% End If %>
            </li>
            <% Next %>
        </ul>
        <h2>Shape files</h2>
        <ul>
            <% For Each link As SpeciesEducationLink In Model.SpeciesShapeFileLinksData %>
            <li class="<%: link.DisplayIconName %>"><a href="<%: link.Url %>"><%: link.LinkName %></a></li>
            <% Next %>
        </ul>
    </div>
</div>
</asp:Content>
