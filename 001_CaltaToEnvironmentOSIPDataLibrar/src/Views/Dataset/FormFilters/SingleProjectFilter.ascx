<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Choice of one project (or group) of the ProjectSet of the view filters; Apply posts its
     ProjectId to the dataset page's views (refreshViews). --%>
<% Dim list As ValueList(Of ConsolidatedProject) = Model.Data %>
<form class="formFilter" action="#" onsubmit="var p = []; for (var i = 0; i < this.elements.length; i++) { var e = this.elements[i]; if (!e.name) continue; if (e.options) { for (var j = 0; j < e.options.length; j++) if (e.options[j].selected) p.push({ Name: e.name, Value: e.options[j].value }); } else if (e.value) p.push({ Name: e.name, Value: e.value }); } refreshViews(p); return false;">
    <label>Project<br /><select name="ProjectId">
    <% For Each p As ConsolidatedProject In list.Items %>
        <option value="<%: p.Id %>"<%= If(list.SelectedValue IsNot Nothing AndAlso list.SelectedValue.Id = p.Id, " selected=""selected""", "") %>><%: p.Operator %> - <%: p.Name %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
