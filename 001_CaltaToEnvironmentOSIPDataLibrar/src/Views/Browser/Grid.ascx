<%@ Control Language="VB" Inherits="System.Web.Mvc.ViewUserControl(Of CaltaTo.Environment.OSIP.DataLibrary.Models.SearchGridModel)" %>
<% Dim iconsPath As String = Url.Content("~/Content/icons/") %>
<div class="searchGrid">
<% If Model.ItemCount = 0 Then %>
    <p>No datasets match your search.</p>
<% Else %>
    <p>Datasets <%: Model.Pager.PageStart %> to <%: Model.Pager.PageEnd %> of <%: Model.ItemCount %>
        &nbsp; Sort by
        <select id="sort" onchange="setSort(this.value)">
        <% For Each sort As String() In New String()() {New String() {"Title", "Title"}, New String() {"DATA_PERIOD_START_DATE desc", "Newest data"}, New String() {"DATA_PERIOD_START_DATE", "Oldest data"}, New String() {"PROVISION_DATE desc", "Recently added"}} %>
            <option value="<%: sort(0) %>"<%= If(sort(0) = Model.Sort, " selected=""selected""", "") %>><%: sort(1) %></option>
        <% Next %>
        </select></p>
    <ul class="datasets">
    <% For Each d As CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata.Dataset In Model.Items %>
        <li>
        <% Select Case d.FILE_TYPE_CODE
               Case "PDF", "PDFS", "WEBSITE" %>
            <%= Html.FileTypeImageLink(d.FILE_TYPE_CODE, d.FileType.Name, iconsPath, If(d.URL.StartsWith("http"), d.URL, Url.Content("~/" & d.URL)), d.TITLE) %>
        <%     Case Else %>
            <a href="<%: Url.Action("Details", "Dataset", New With {.id = d.DATASET_ID}) %>"><%: d.TITLE %></a>
        <% End Select %>
            <span class="fileType"><%: d.FileType.Name %></span>
            <p><%: d.ABSTRACT %></p>
        </li>
    <% Next %>
    </ul>
    <p class="pager">
    <% For Each p As CaltaTo.Environment.OSIP.DataLibrary.Models.PagerItem In Model.Pager.SevenItemPagerList
           If p.Seperator Then %>
        <a href="javascript:goPage(<%: p.PageNumber %>)">&hellip;</a>
    <%     ElseIf p.Selected Then %>
        <strong><%: p.PageNumber %></strong>
    <%     Else %>
        <a href="javascript:goPage(<%: p.PageNumber %>)"><%: p.PageNumber %></a>
    <%     End If
       Next %>
    </p>
<% End If %>
</div>
