<%@ Page Language="VB" MasterPageFile="~/Views/Shared/Lightbox.Master" Inherits="System.Web.Mvc.ViewPage(Of ixdelia.osip.lightboxserver.EmailMessage)" %>
<asp:Content ID="Content1" ContentPlaceHolderID="TitleContent" runat="server">Contact us</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Contact us</h2>
    <% If Model.MessageSent Then %>
    <p class="sent">Thank you, your message has been sent.</p>
    <% Else %>
    <% Using Html.BeginForm() %>
        <%: Html.ValidationSummary() %>
        <p><label for="Name">Name</label><br /><%: Html.TextBoxFor(Function(m) m.Name) %> <%: Html.ValidationMessageFor(Function(m) m.Name) %></p>
        <p><label for="EmailAddress">Email address</label><br /><%: Html.TextBoxFor(Function(m) m.EmailAddress) %> <%: Html.ValidationMessageFor(Function(m) m.EmailAddress) %></p>
        <p><label for="Message">Message</label><br /><%: Html.TextAreaFor(Function(m) m.Message, 8, 60, Nothing) %> <%: Html.ValidationMessageFor(Function(m) m.Message) %></p>
        <p><input type="submit" value="Send" /></p>
    <% End Using %>
    <% End If %>
</asp:Content>
