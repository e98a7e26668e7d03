Imports System.Web.Mvc
Imports System.IO
Namespace lightboxcontrollers
Public Class LightboxLBController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' Enables the creation of static pages in Lb format <br />
    ''' GET: LightboxLB/GetStyledLightBox?cssPage=...&amp;contentPage=...
    ''' </summary>
    Function GetStyledLightBox(ByVal cssPage As String, ByVal contentPage As String) As ActionResult

        ' Maps the app-relative Content folder to a physical path, then normalizes it.
        Dim contentRoot As String = Path.GetFullPath(Server.MapPath("~/Content/"))
        ' The trailing separator makes the later prefix test match only paths inside the folder,
        ' not a sibling folder whose name merely starts with "Content".
        If Not contentRoot.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            contentRoot &= Path.DirectorySeparatorChar
        End If
        ' GetFullPath collapses ".." segments before the check. A Nothing page resolves to the
        ' folder itself, and an absolute contentPage replaces the root entirely in Combine, so the
        ' prefix test then rejects it.
        Dim contentPath As String = Path.GetFullPath(Path.Combine(contentRoot, If(contentPage, String.Empty)))
        ' Ordinal, case-insensitive prefix comparison. Any path resolving outside the folder ends
        ' the request with a 404.
        If Not contentPath.StartsWith(contentRoot, StringComparison.OrdinalIgnoreCase) Then
            Throw New System.Web.HttpException(404, "Not Found")
        End If

        Dim fi As New FileInfo(contentPath)
        Dim dt As DateTime = fi.LastWriteTime
        ViewData("modifiedDate") = dt.ToString
        ViewData("cssPage") = cssPage
        ' The view receives the page name as requested, not the resolved physical path.
        ViewData("contentPage") = contentPage

        Return View()
    End Function


End Class
End Namespace
