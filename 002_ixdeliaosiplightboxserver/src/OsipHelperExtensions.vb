Imports System.Web.Mvc
Imports System.Web
Imports HtmlAgilityPack

Public Module OsipHelperExtensions

    ''' <summary>
    ''' Returns an HTML fragment as a string. When the loaded file has an /html/body element, the
    ''' result is that element's inner HTML; otherwise it is the whole document's markup.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function InjectHtml(ByVal helper As HtmlHelper, ByVal path As String) As String

        Dim htmlContentFiltered As String
        Dim htmlDoc As New HtmlDocument()

        Try
            ' Any failure in MapPath or Load is caught below, including a call with no current
            ' HttpContext.
            htmlDoc.Load(HttpContext.Current.Server.MapPath(path))
            Dim decendantNode As HtmlNode = htmlDoc.DocumentNode.SelectSingleNode("/html/body")
            ' If the file we're injecting isn't part of a larger HTML framework, don't select the body tag
            If (decendantNode Is Nothing) Then
                htmlContentFiltered = htmlDoc.DocumentNode.InnerHtml
            Else
                htmlContentFiltered = decendantNode.InnerHtml
            End If


        Catch
            ' The caller gets this message as ordinary return text, not as an exception.
            htmlContentFiltered = "Couldn't load file: '" & path & "'"
        End Try

        Return htmlContentFiltered
    End Function

End Module
