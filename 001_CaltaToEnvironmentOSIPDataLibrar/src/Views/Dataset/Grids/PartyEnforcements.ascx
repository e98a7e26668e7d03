<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.Objects" %>
<%-- Enforcement actions, newest first, of the accountable party of the PartyName parameter or, without
     one, of the whole oil sands area (List(Of EnforcementAction)). --%>
<% Dim actions As List(Of EnforcementAction) = Model.Data
   Dim party As CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter = Model.Parameters.GetParameter("PartyName")
   If actions.Count = 0 Then %>
<p class="noData">No enforcement actions.</p>
<% Else %>
<p><%: actions.Count %> enforcement actions <%: If(party IsNot Nothing AndAlso party.Value <> "", "against " & party.Value, "in the oil sands area") %></p>
<table class="grid">
    <tr><th>Date</th><th>Accountable party</th><th>Type</th><th>Act or regulation</th><th>Disposition</th><th>Penalty</th></tr>
<% For Each a As EnforcementAction In actions %>
    <tr><td><%: a.Date.ToString("yyyy-MM-dd") %></td><td><%: a.AccountableParty %></td><td><%: a.ClassificationType %></td><td><%: a.ActRegulation %></td><td><%: a.Disposition %></td><td><%: If(a.Penalty.HasValue, a.Penalty.Value.ToString("$#,##0"), "") %></td></tr>
<% Next %>
</table>
<% End If %>
