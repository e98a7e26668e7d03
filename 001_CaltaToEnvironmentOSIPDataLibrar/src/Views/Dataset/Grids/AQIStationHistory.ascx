<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Air quality index readings of one station, 15 a page. A pager link reloads the grid in the
     dataset page (loadGrid) or, on a page of its own, follows the address with another Page. --%>
<% Dim history As AQIStationHistory = Model.Data
   If history.Measurements Is Nothing OrElse history.Measurements.Count = 0 Then %>
<p class="noData">No air quality index readings for these dates.</p>
<% Else
       Dim rows As IEnumerable(Of AQIStationHistoryMeasurement) = history.Measurements
       If history.Measurements.Count > history.PageSize Then rows = rows.Skip((Model.Page - 1) * history.PageSize).Take(history.PageSize)
       Dim pager As New PagerModel(Model.Page, history.TotalCount, history.PageSize) %>
<p><%: If(history.Station Is Nothing, "", history.Station.Name & ": ") %>readings <%: pager.PageStart %> to <%: pager.PageEnd %> of <%: history.TotalCount %></p>
<table class="grid">
    <tr><th>Date and time</th><th>Air Quality Index</th></tr>
<% For Each m As AQIStationHistoryMeasurement In rows %>
    <tr><td><%: m.ReadingDateTime.ToString("yyyy-MM-dd HH:mm") %></td><td><%: m.Value.ToString("0.#") %></td></tr>
<% Next %>
</table>
<p class="pager">
<% For Each p As PagerItem In pager.SevenItemPagerList
       Dim query As System.Collections.Specialized.NameValueCollection = HttpUtility.ParseQueryString(Request.QueryString.ToString())
       query("Page") = p.PageNumber.ToString()
       If p.Selected Then %>
    <strong><%: p.PageNumber %></strong>
<%     Else %>
    <a href="?<%: query.ToString() %>" onclick="if (window.loadGrid) { loadGrid(<%: p.PageNumber %>); return false; }"><%: If(p.Seperator, "…", p.PageNumber.ToString()) %></a>
<%     End If
   Next %>
</p>
<% End If %>
