<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Choice of the water quality variable (river or lake list); Apply posts it to the dataset page's
     views (refreshViews). --%>
<% Dim variables As ValueList(Of WaterQualityVariable) = Model.Data %>
<form class="formFilter" action="#" onsubmit="refreshViews([{ Name: 'Variable', Value: this.elements['Variable'].value }]); return false;">
    <label>Variable <select name="Variable">
    <% For Each v As WaterQualityVariable In variables.Items %>
        <option value="<%: v.FieldName %>"<%= If(variables.SelectedValue Is v, " selected=""selected""", "") %>><%: v.DisplayName %><%: If(String.IsNullOrEmpty(v.Unit), "", " (" & v.Unit & ")") %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
