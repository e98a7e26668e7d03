<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%-- Choice of the project (ProjectId) among the projects reporting greenhouse gases (GHGProjectFilter);
     Apply posts it to the dataset page's views (refreshViews). --%>
<% Dim filter As GHGProjectFilter = Model.Data
   Dim selected As CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter = Model.Parameters.GetParameter("ProjectId") %>
<form class="formFilter" action="#" onsubmit="refreshViews([{ Name: 'ProjectId', Value: this.elements['ProjectId'].value }]); return false;">
    <label>Project <select name="ProjectId">
    <% For Each p As CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi.Project In filter.Projects.OrderBy(Function(x) x.Name) %>
        <option value="<%: p.ProjectId %>"<%= If(selected IsNot Nothing AndAlso selected.Value = p.ProjectId.ToString(), " selected=""selected""", "") %>><%: p.Name %></option>
    <% Next %>
    </select></label>
    <button type="submit">Apply filter</button>
</form>
