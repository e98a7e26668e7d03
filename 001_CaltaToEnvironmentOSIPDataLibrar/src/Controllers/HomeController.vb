' Sends home page requests on to the Browser controller instead of rendering a view.
Imports System.Web.Mvc


Namespace Controllers
    <LogAndHandleError(View:="GenericError")> _
    Public Class HomeController
        Inherits System.Web.Mvc.Controller

        Function Index() As ActionResult
            ' The redirect makes the client issue a new request, so its URL changes.
            Return RedirectToAction("Index", "Browser")
        End Function

    End Class
End Namespace
