<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity" %>
<%-- Water quantity readings of one station, parameter and sensor, 15 a page. A pager link reloads
     the grid in the dataset page (loadGrid) or, on a page of its own, follows the address with
     another Page. --%>
<% Dim quantity As StationWaterQuantity(Of Measurement) = Model.Data
   If quantity.Measurements Is Nothing OrElse quantity.Measurements.Count = 0 Then %>
<p class="noData">No water quantity readings for these dates.</p>
<% Else
       Dim rows As IEnumerable(Of Measurement) = quantity.Measurements
       If quantity.Measurements.Count > quantity.PageSize Then rows = rows.Skip((Model.Page - 1) * quantity.PageSize).Take(quantity.PageSize)
       Dim pager As New PagerModel(Model.Page, quantity.TotalCount, quantity.PageSize) %>
<p><%: quantity.Station.Name2 %> (<%: quantity.Station.Number %>), <%: quantity.Sensor.SensorName %>: readings <%: pager.PageStart %> to <%: pager.PageEnd %> of <%: quantity.TotalCount %></p>
<table class="grid">
    <tr><th>Date and time</th><th><%: quantity.Parameter.Name %> (<%: quantity.Units %>)</th></tr>
<% For Each m As Measurement In rows %>
    <tr><td><%: m.ReadingDate.ToString("yyyy-MM-dd HH:mm") %></td><td><%: m.Value.ToString("0.###") %></td></tr>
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
