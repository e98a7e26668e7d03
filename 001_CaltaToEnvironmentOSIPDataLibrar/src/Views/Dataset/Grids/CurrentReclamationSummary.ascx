<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.GridModel)" %>
<%@ Import Namespace="Microsoft.VisualBasic" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects" %>
<%@ Import Namespace="CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation" %>
<%-- Land impact by project (GD8): the latest report year of each project in the unit of the Unit
     parameter (CurrentReclamationSummary); a Width parameter sets the table's width. --%>
<% Dim summary As CurrentReclamationSummary = Model.Data
   Dim width As CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter = Model.Parameters.GetParameter("Width")
   If summary.Records Is Nothing OrElse summary.Records.Count = 0 Then %>
<p class="noData">No land reclamation reports.</p>
<% Else
       Dim fields As String() = {"EPEAFootprint", "MineFootprint", "PlantFootprint", "TotalFootprint", "Cleared", "DisturbedMinePlant", "ReadyForReclamation", "SoilsPlaced", "TemporaryRecTerrestrial", "PermanentRecTerrestrial", "PermanentRecWetlandsAquatics", "Certified"} %>
<p>Report year <%: summary.Records.First().ReportYear %>, areas in <%: Choose(CInt(summary.Unit), "hectares", "square kilometres", "acres", "square miles") %></p>
<table class="grid"<%= If(width IsNot Nothing AndAlso IsNumeric(width.Value), " style=""width:" & CInt(width.Value) & "px""", "") %>>
    <tr><th>Project</th><th>Company</th><th>EPEA approved footprint</th><th>Mine footprint</th><th>Plant footprint</th><th>Total footprint</th><th>Cleared</th><th>Disturbed (mine and plant)</th><th>Ready for reclamation</th><th>Soils placed</th><th>Temporary reclamation</th><th>Permanent reclamation (terrestrial)</th><th>Permanent reclamation (wetlands and aquatic)</th><th>Certified</th></tr>
<% For Each r As ReclamationSummary In summary.Records %>
    <tr><td><%: r.ProjectName %></td><td><%: r.CompanyName %></td><% For Each f As String In fields %><td><%: String.Format("{0:#,##0.##}", CallByName(r, f, CallType.Get)) %></td><% Next %></tr>
<% Next %>
</table>
<% End If %>
