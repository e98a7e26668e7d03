<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="CaltaTo.Environment.OSIP.DataLibrary._Default" %>
<%-- Serves the site root: the code-behind runs the MVC handler for Home/Index. --%>
