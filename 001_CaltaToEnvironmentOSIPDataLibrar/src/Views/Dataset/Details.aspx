<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._Details" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata" %>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server">
<%  Dim ds As Dataset = Model.Dataset
    Dim chartIds As New List(Of String)
    For Each cv As DatasetView In ds.ChartViews
        chartIds.Add(cv.DatasetViewID.ToString())
    Next %>
<script type="text/javascript">
    // Each dataset view is loaded by its view type: charts from RefreshChart (with their OData
    // links), the grid from Grid, the form filter from FormFilter. The page's own query string goes
    // along on every request. A form filter applies its choices with refreshViews([{Name, Value}]);
    // a grid pages with loadGrid(page).
    var query = '<%= HttpUtility.JavaScriptStringEncode(Model.QueryString) %>';
    var chartIds = [<%= String.Join(",", chartIds.ToArray()) %>];
    var gridId = <%= If(ds.GridDisplayView Is Nothing, "0", ds.GridDisplayView.DatasetViewID.ToString()) %>;
    var formFilterId = <%= If(ds.FormFilterView Is Nothing, "0", ds.FormFilterView.DatasetViewID.ToString()) %>;
    var parameters = [];

    function load(action, body, elementId) {
        var x = new XMLHttpRequest();
        x.open('POST', '<%= Url.Content("~/Dataset/") %>' + action + (query ? '?' + query : ''));
        x.setRequestHeader('Content-Type', 'application/json');
        x.onload = function () { document.getElementById(elementId).innerHTML = x.responseText; };
        x.send(JSON.stringify(body));
    }

    function refreshViews(newParameters) {
        parameters = newParameters || [];
        chartIds.forEach(function (id) {
            load('RefreshChart', { ChartViewID: id, Parameters: parameters }, 'chart' + id);
            load('ODataLinksChart', { ChartViewID: id, Parameters: parameters }, 'odata' + id);
        });
        if (gridId) loadGrid(1);
    }

    function loadGrid(page) { load('Grid', { GridViewID: gridId, Parameters: parameters, Page: page }, 'grid'); }

    window.onload = function () {
        if (formFilterId) load('FormFilter', formFilterId, 'formFilter');
        refreshViews([]);
    };
</script>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server">
<%  Dim ds As Dataset = Model.Dataset %>
    <% For Each logo As DATASETS_PARTNER_LOGOS_ICONS_X_REF In ds.DATASETS_PARTNER_LOGOS_ICONS_X_REFs %>
        <img src="<%: Url.Action("DisplayImage", "Dataset", New With {.id = logo.PARTNER_LOGOS_ICONS_ID}) %>" alt="<%: logo.PARTNER_LOGOS_ICON.IMAGE_ALT %>" />
    <% Next %>
    <% If CBool(ViewData("IS_FURTHER_REOURCES_LINKS_VISIBLE")) AndAlso ds.DatasetLinks.Count > 0 Then %>
        <h3>Further resources</h3>
        <ul class="links">
        <% For Each dl As DatasetLink In ds.DatasetLinks %>
            <li><a href="<%: dl.Link.Url %>"><%: If(String.IsNullOrEmpty(dl.Link.Name), dl.Link.Url, dl.Link.Name) %></a></li>
        <% Next %>
        </ul>
    <% End If %>
    <% If CBool(ViewData("IS_RELATED_LINKS_VISIBLE")) AndAlso ds.RelatedDatasets.Count > 0 Then %>
        <h3>Related datasets</h3>
        <ul class="related">
        <% For Each rd As RelatedDataset In ds.RelatedDatasets %>
            <li><a href="<%: If(rd.Url.StartsWith("http"), rd.Url, Url.Content("~/" & rd.Url.TrimStart("/"c))) %>"><%: rd.Name %></a></li>
        <% Next %>
        </ul>
    <% End If %>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
<%  Dim ds As Dataset = Model.Dataset %>
    <h1><%: ds.TITLE %></h1>
    <p><%: ds.ABSTRACT %></p>
    <table class="metadata">
        <tr><th>Originating data source</th><td><%: ds.ORIGINATING_DATA_SOURCE %></td></tr>
        <tr><th>Contact</th><td><%: ds.ORIGINATING_DATA_SOURCE_CONTACT %></td></tr>
        <tr><th>Reporting source</th><td><%: If(ds.ReportingSource Is Nothing, "", ds.ReportingSource.Name) %></td></tr>
        <tr><th>Data period</th><td><%: ds.DATA_PERIOD_START_DATE.ToString("yyyy-MM-dd") %> to <%: If(ds.DATA_PERIOD_END_DATE.HasValue, ds.DATA_PERIOD_END_DATE.Value.ToString("yyyy-MM-dd"), "present") %></td></tr>
        <tr><th>Update frequency</th><td><%: ds.UpdateFrequency.Name %></td></tr>
        <tr><th>Provided</th><td><%: ds.PROVISION_DATE.ToString("yyyy-MM-dd") %></td></tr>
        <tr><th>Validated by</th><td><%: ds.DATA_VALIDATOR %>, <%: ds.DATA_VALIDATED_DATE.ToString("yyyy-MM-dd") %></td></tr>
        <tr><th>Usage considerations</th><td><%: ds.USAGE_CONSIDERATIONS %></td></tr>
    </table>
    <% If ds.FormFilterView IsNot Nothing Then %>
        <div id="formFilter"></div>
    <% End If %>
    <% For Each cv As DatasetView In ds.ChartViews %>
        <h2><%: cv.View.Name %></h2>
        <div id="chart<%: cv.DatasetViewID %>" class="chart"></div>
        <div id="odata<%: cv.DatasetViewID %>" class="odataLinks"></div>
    <% Next %>
    <% If ds.GridDisplayView IsNot Nothing Then %>
        <h2><%: ds.GridDisplayView.View.Name %></h2>
        <div id="grid"></div>
    <% End If %>
    <% If ds.DownloadView IsNot Nothing Then %>
        <p class="downloads">Download <%: ds.DownloadView.View.Name %>:
            <a href="<%: Url.Action("PDF", "Dataset", New With {.id = ds.DownloadView.DatasetViewID}) & If(Model.QueryString = "", "", "?" & Model.QueryString) %>">PDF</a>
            <a href="<%: Url.Action("Excel", "Dataset", New With {.id = ds.DownloadView.DatasetViewID}) & If(Model.QueryString = "", "", "?" & Model.QueryString) %>">Excel</a></p>
    <% End If %>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server"></asp:Content>
