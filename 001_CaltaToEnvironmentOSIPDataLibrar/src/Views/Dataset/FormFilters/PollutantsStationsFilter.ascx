<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Choice of stations, pollutants and dates for the pollutant charts: one station with up to five
     pollutants, or one pollutant at up to five stations. Apply posts the choices to the dataset
     page's views (refreshViews). --%>
<% Dim filter As PollutantsStationsFilter = Model.Data %>
<form class="formFilter" action="#" onsubmit="var p = []; for (var i = 0; i < this.elements.length; i++) { var e = this.elements[i]; if (!e.name) continue; if (e.options) { for (var j = 0; j < e.options.length; j++) if (e.options[j].selected) p.push({ Name: e.name, Value: e.options[j].value }); } else if (e.value) p.push({ Name: e.name, Value: e.value }); } refreshViews(p); return false;">
    <label>Stations<br /><select name="StationID" multiple="multiple" size="6">
    <% For Each s As CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive.Station In filter.Stations %>
        <option value="<%: s.Id %>"<%= If(filter.SelectedStations.Contains(s.Id), " selected=""selected""", "") %>><%: s.Name %></option>
    <% Next %>
    </select></label>
    <label>Pollutants<br /><select name="PollutantID" multiple="multiple" size="6">
    <% For Each p As CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive.Parameter In filter.Pollutants %>
        <option value="<%: p.Id %>"<%= If(filter.SelectedPollutants.Contains(p.Id), " selected=""selected""", "") %>><%: p.Name %></option>
    <% Next %>
    </select></label>
    <label>Start date <input type="date" name="StartDate" /></label>
    <label>End date <input type="date" name="EndDate" /></label>
    <button type="submit">Apply filter</button>
</form>
