<%@ Application Codebehind="Global.asax.vb" Inherits="ixdelia.osip.lightboxserver.MvcApplication" Language="VB" %>
