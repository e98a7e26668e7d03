<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of String)" %>
<div class="viewError"><%: Model %></div>
