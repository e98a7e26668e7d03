<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models" %>
<%-- Choice of one operator of the oil sands projects; Apply posts it as Operator (refreshViews). --%>
<% Dim list As ValueList(Of String) = Model.Data %>
<form class="formFilter" action="#" onsubmit="var p = []; for (var i = 0; i < this.elements.length; i++) { var e = this.elements[i]; if (!e.name) continue; if (e.options) { for (var j = 0; j < e.options.length; j++) if (e.options[j].selected) p.push({ Name: e.name, Value: e.options[j].value }); } else if (e.value) p.push({ Name: e.name, Value: e.value }); } refreshViews(p); return false;">
    <label>Operator<br /><select name="Operator">
        <option value="">All operators</option>
    <% For Each o As String In list.Items.OrderBy(Function(n) n) %>
        <option value="<%: o %>"<%= If(o = list.SelectedValue, " selected=""selected""", "") %>><%: o %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
