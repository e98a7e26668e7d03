''' <summary>
''' Code-behind for an untyped view page with no members.
''' </summary>
Public Class _NotFound
    Inherits System.Web.Mvc.ViewPage

End Class
