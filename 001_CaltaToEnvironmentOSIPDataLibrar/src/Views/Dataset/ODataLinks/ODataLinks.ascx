<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModel)" %>
<%-- The OData feeds of a view's provider (ODataURL: ODataLinks or Nothing); empty entries are skipped. --%>
<% Dim links As CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects.ODataLinks = Model.ODataURL
   If links IsNot Nothing AndAlso links.ODataLink IsNot Nothing AndAlso links.ODataLink.Any(Function(l) Not String.IsNullOrEmpty(l)) Then %>
<ul class="odataLinks">
<% For Each link As String In links.ODataLink.Where(Function(l) Not String.IsNullOrEmpty(l)) %>
    <li>OData feed: <a href="<%: link %>"><%: link %></a></li>
<% Next %>
</ul>
<% End If %>
