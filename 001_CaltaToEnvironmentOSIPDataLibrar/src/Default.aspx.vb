' Passes a request for the default page to the MVC pipeline by rewriting the path to the
' application root and running MvcHttpHandler on it. The original path is then restored.
Imports System.Web
Imports System.Web.Mvc

Partial Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Save the Original Path
        Dim sOriginalPath As String = Request.Path

        System.Web.HttpContext.Current.RewritePath(Request.ApplicationPath, False)
        Dim oIHttpHandler As IHttpHandler = New MvcHttpHandler()
        oIHttpHandler.ProcessRequest(System.Web.HttpContext.Current)
        ' Rewrite the Original Path
        System.Web.HttpContext.Current.RewritePath(sOriginalPath, False)
    End Sub

End Class
