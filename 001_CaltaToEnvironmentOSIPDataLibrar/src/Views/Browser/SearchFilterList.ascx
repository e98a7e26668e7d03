<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.SearchFilterListModel)" %>
<ul class="searchFilterList">
<% For Each item As CaltaTo.Environment.OSIP.DataLibrary.Models.SearchFilterListItem In Model.Items %>
    <li><input type="checkbox" id="<%: Model.IdPrefix & item.Identifier %>" name="<%: Model.Grouping %>" value="<%: item.FilterValue %>"<%= If(item.Selected, " checked=""checked""", "") %> onclick="toggleFilter(this)" />
        <label for="<%: Model.IdPrefix & item.Identifier %>"><%: item.DisplayName %> (<%: item.Count %>)</label></li>
<% Next %>
</ul>
