<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="Microsoft.VisualBasic" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Choice of the area unit (Unit: LandReclamationUnits) of the land impact charts and grids; the
     unit in use is the one of the current summary (CurrentReclamationSummary). --%>
<% Dim summary As CurrentReclamationSummary = Model.Data %>
<form class="formFilter" action="#" onsubmit="refreshViews([{ Name: 'Unit', Value: this.elements['Unit'].value }]); return false;">
    <label>Unit <select name="Unit">
    <% For Each u As LandReclamationUnits In [Enum].GetValues(GetType(LandReclamationUnits)) %>
        <option value="<%: CInt(u) %>"<%= If(u = summary.Unit, " selected=""selected""", "") %>><%: Choose(CInt(u), "Hectares", "Square kilometres", "Acres", "Square miles") %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
