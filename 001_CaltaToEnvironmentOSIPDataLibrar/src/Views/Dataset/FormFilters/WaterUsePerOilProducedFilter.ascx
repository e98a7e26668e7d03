<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi" %>
<%-- Grouping and projects for the water use per barrel chart (WaterUsePerOilProducedFilter); the
     "Project" grouping takes the projects chosen. Apply posts them (refreshViews). --%>
<% Dim filter As WaterUsePerOilProducedFilter = Model.Data
   Dim byProject As Boolean = filter.SelectedProjects.Count > 0 %>
<form class="formFilter" action="#" onsubmit="var p = []; for (var i = 0; i < this.elements.length; i++) { var e = this.elements[i]; if (!e.name) continue; if (e.options) { for (var j = 0; j < e.options.length; j++) if (e.options[j].selected) p.push({ Name: e.name, Value: e.options[j].value }); } else if (e.value) p.push({ Name: e.name, Value: e.value }); } refreshViews(p); return false;">
    <label>Grouping<br /><select name="Grouping">
    <% For Each g As String In New String() {"All", "Mines", "InSitu", "Project"} %>
        <option value="<%: g %>"<%= If((byProject AndAlso g = "Project") OrElse (Not byProject AndAlso String.Equals(g, filter.Grouping, StringComparison.OrdinalIgnoreCase)), " selected=""selected""", "") %>><%: g %></option>
    <% Next %>
    </select></label>
    <label>Projects<br /><select name="Project" multiple="multiple" size="6">
    <% For Each p As Project In filter.Projects.OrderBy(Function(x) x.Name) %>
        <option value="<%: p.ProjectId %>"<%= If(filter.SelectedProjects.Contains(p.ProjectId), " selected=""selected""", "") %>><%: p.Name %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
