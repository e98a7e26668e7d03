<%@ Page Language="VB" MasterPageFile="~/Views/Shared/OSIP.Master" Inherits="CaltaTo.Environment.OSIP.DataLibrary._Index" %>
<asp:Content ID="Content1" ContentPlaceHolderID="conHead" runat="server">
<script type="text/javascript">
    // The search state lives in the URL hash (#Category=AIR&SearchByTitle=river&page=2&sort=Title).
    // Every action takes its JSON body as the parameter itself: Search a SearchInput, the four
    // lists a list of {Name, Value}, Filters the hash string.
    var urls = { search: '<%= Url.Action("Search", "Browser") %>', filters: '<%= Url.Action("Filters", "Browser") %>',
        lists: { Category: '<%= Url.Action("Categories", "Browser") %>', DataSourceType: '<%= Url.Action("DataSourceType", "Browser") %>',
                 Location: '<%= Url.Action("Locations", "Browser") %>', ReportingSource: '<%= Url.Action("ReportingSources", "Browser") %>' } };
    var state = { parameters: [], page: 1, sort: 'Title' };

    function post(url, body, done) {
        var x = new XMLHttpRequest();
        x.open('POST', url);
        x.setRequestHeader('Content-Type', 'application/json');
        x.onload = function () { done(x.responseText); };
        x.send(JSON.stringify(body));
    }

    function readHash() {
        state = { parameters: [], page: 1, sort: 'Title' };
        location.hash.replace(/^#/, '').split('&').forEach(function (piece) {
            var kv = piece.split('=');
            if (kv.length < 2) return;
            var value = decodeURIComponent(kv[1]);
            if (kv[0] == 'page') state.page = parseInt(value, 10) || 1;
            else if (kv[0] == 'sort') state.sort = value;
            else state.parameters.push({ Name: kv[0], Value: value });
        });
        var field = function (id, name) {
            var p = state.parameters.filter(function (p) { return name.test(p.Name); })[0];
            document.getElementById(id).value = p ? p.Value : '';
            return p;
        };
        field('startDate', /^StartDate$/i);
        field('endDate', /^EndDate$/i);
        var text = field('searchText', /^SearchBy/i);
        if (text) document.getElementById('searchKind').value = text.Name;
    }

    function writeHash() {
        var pieces = state.parameters.map(function (p) { return p.Name + '=' + encodeURIComponent(p.Value); });
        pieces.push('page=' + state.page, 'sort=' + encodeURIComponent(state.sort));
        location.hash = pieces.join('&');
    }

    function refresh() {
        post(urls.search, { Page: state.page, Sort: state.sort, Parameters: state.parameters }, function (html) {
            document.getElementById('searchResults').innerHTML = html;
        });
        for (var name in urls.lists) (function (name) {
            post(urls.lists[name], state.parameters, function (html) { document.getElementById('list' + name).innerHTML = html; });
        })(name);
        post(urls.filters, location.hash, function (json) {
            var labels = JSON.parse(json).filter(function (f) { return f.Label; }).map(function (f) {
                return '<li>' + f.Label + ': ' + escapeHtml(decode(f.DisplayName)) + ' <a href="javascript:void(0)" onclick="removeFilter(\'' +
                    f.Parameter + '\', \'' + encodeURIComponent(decode(f.Value)) + '\')">[x]</a></li>';
            });
            document.getElementById('filterLabels').innerHTML = labels.join('');
        });
    }

    function decode(s) { try { return decodeURIComponent(s); } catch (e) { return s; } }
    function escapeHtml(s) { return String(s).replace(/&/g, '&amp;').replace(/</g, '&lt;').replace(/"/g, '&quot;'); }

    function setFilters(changes) {
        changes(state.parameters);
        state.page = 1;
        writeHash();
    }

    function toggleFilter(box) {
        setFilters(function (ps) {
            for (var i = ps.length - 1; i >= 0; i--) if (ps[i].Name == box.name && ps[i].Value == box.value) ps.splice(i, 1);
            if (box.checked) ps.push({ Name: box.name, Value: box.value });
        });
    }

    function removeFilter(name, value) {
        value = decodeURIComponent(value);
        setFilters(function (ps) {
            for (var i = ps.length - 1; i >= 0; i--) if (ps[i].Name.toLowerCase() == name.toLowerCase() && ps[i].Value == value) ps.splice(i, 1);
        });
    }

    function setSingle(name, value) {
        setFilters(function (ps) {
            for (var i = ps.length - 1; i >= 0; i--) if (ps[i].Name == name) ps.splice(i, 1);
            if (value) ps.push({ Name: name, Value: value });
        });
    }

    function search() {
        var kind = document.getElementById('searchKind').value, text = document.getElementById('searchText').value;
        setFilters(function (ps) {
            for (var i = ps.length - 1; i >= 0; i--) if (/^SearchBy/i.test(ps[i].Name)) ps.splice(i, 1);
            if (text) ps.push({ Name: kind, Value: text });
        });
        return false;
    }

    function goPage(page) { state.page = page; writeHash(); }
    function setSort(sort) { state.sort = sort; state.page = 1; writeHash(); }

    window.onhashchange = function () { readHash(); refresh(); };
    window.onload = function () { readHash(); refresh(); };
</script>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="conLeft" runat="server">
    <div id="searchFilters">
        <h3>Category</h3><div id="listCategory"></div>
        <h3>Data Source Type</h3><div id="listDataSourceType"></div>
        <h3>Location</h3><div id="listLocation"></div>
        <h3>Reporting Source</h3><div id="listReportingSource"></div>
        <h3>Data Period</h3>
        <div>
            <label for="startDate">Start Date</label> <input type="date" id="startDate" onchange="setSingle('StartDate', this.value)" /><br />
            <label for="endDate">End Date</label> <input type="date" id="endDate" onchange="setSingle('EndDate', this.value)" />
        </div>
    </div>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="conRight" runat="server">
    <h1>Data browser</h1>
    <form id="searchForm" onsubmit="return search()">
        <input type="text" id="searchText" />
        <select id="searchKind">
            <option value="SearchByTitleORKeyword">Title or keyword</option>
            <option value="SearchByTitle">Title</option>
            <option value="SearchByKeyword">Keyword</option>
        </select>
        <input type="submit" value="Search" />
    </form>
    <ul id="filterLabels"></ul>
    <div id="searchResults"></div>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="conLeftFooter" runat="server">
    <a id="mapSiteLink" href="<%: ViewData("MapSiteUrl") %>">Map</a>
</asp:Content>
