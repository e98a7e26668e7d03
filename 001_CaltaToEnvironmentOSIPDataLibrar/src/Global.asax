<%@ Application Codebehind="global.asax.vb" Inherits="CaltaTo.Environment.OSIP.DataLibrary.MvcApplication" Language="VB" %>
