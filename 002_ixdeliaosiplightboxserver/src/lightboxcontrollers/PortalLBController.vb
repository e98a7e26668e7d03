Imports System.Web.Mvc
Imports ixdelia.osip.lightboxserver.lightboxcontrollers.EmailHelper
Namespace lightboxcontrollers
Public Class PortalLBController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' GET: /PortalLB/GetAboutContent?cssPage=...
    ''' </summary>
    Function GetAboutContent(ByVal cssPage As String) As ActionResult

        ViewData("cssPage") = cssPage

        Return View()
    End Function

    ''' <summary>
    ''' GET: /PortalLB/GetPageContent?cssPage=...&amp;contentPage=...
    ''' </summary>
    Function GetPageContent(ByVal cssPage As String, ByVal contentPage As String) As ActionResult

        ViewData("cssPage") = cssPage
        ViewData("contentPage") = contentPage

        Return View()
    End Function


    ''' <summary>
    ''' This GET action shares its name with the POST action below; the HttpGet and HttpPost
    ''' attributes pick which one runs.
    ''' </summary>
    <HttpGet()> _
     Function GetContactUsContent(ByVal cssPage As String) As ActionResult
        ViewData("cssPage") = cssPage
        ' An empty model makes the form render with blank fields and no confirmation.
        Return View(New EmailMessage())
    End Function

    <HttpPost()> _
     Function GetContactUsContent(ByVal email As EmailMessage, ByVal cssPage As String) As ActionResult
        ViewData("cssPage") = cssPage

        ' ModelState already holds the results of the DataAnnotations on EmailMessage from
        ' binding. When it is invalid, nothing is sent and the form is redisplayed with its
        ' errors.
        If ModelState.IsValid Then
            ' Use Data Annotations to validate
            Dim name = email.Name
            Dim emailAddress = email.EmailAddress
            Dim message = email.Message

            'create the reply text

            SendMessage(name, "feedback@portal.example", String.Concat("From: <b>", emailAddress, "</b> <br/> <p>", message, "</p>"))

            ' Set only on the valid path, after SendMessage has returned.
            email.MessageSent = True

        End If

        ' Returns the bound model, so the user's input and any validation errors stay on the
        ' redisplayed form.
        Return View(email)
    End Function


End Class
End Namespace
