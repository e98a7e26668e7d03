<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Choice of the water quality indices to draw; Apply posts the ticked ones to the dataset page's
     views (refreshViews). --%>
<% Dim filter As WaterQualityIndexFilter = Model.Data
   Dim choices As New List(Of KeyValuePair(Of String, Boolean))
   choices.Add(New KeyValuePair(Of String, Boolean)("WaterQuality", filter.ShowWaterQualityIndex))
   choices.Add(New KeyValuePair(Of String, Boolean)("Bacterial", filter.ShowBacterialIndex))
   choices.Add(New KeyValuePair(Of String, Boolean)("Metals", filter.ShowMetalsIndex))
   choices.Add(New KeyValuePair(Of String, Boolean)("Nutrient", filter.ShowNutrientIndex))
   choices.Add(New KeyValuePair(Of String, Boolean)("Pesticide", filter.ShowPesticideIndex)) %>
<form class="formFilter" action="#" onsubmit="var p = []; for (var i = 0; i < this.elements.length; i++) { var e = this.elements[i]; if (e.name && e.checked) p.push({ Name: e.name, Value: e.value }); } refreshViews(p); return false;">
    <% For Each c As KeyValuePair(Of String, Boolean) In choices %>
    <label><input type="checkbox" name="Index" value="<%: c.Key %>"<%= If(c.Value, " checked=""checked""", "") %> /> <%: If(c.Key = "WaterQuality", "Water Quality", c.Key) %> index</label>
    <% Next %>
    <button type="submit">Apply filter</button>
</form>
