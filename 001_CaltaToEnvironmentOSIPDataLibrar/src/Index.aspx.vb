''' <summary>
''' Code-behind for an untyped view page with no members.
''' </summary>
Public Class _Index
    Inherits System.Web.Mvc.ViewPage

End Class
