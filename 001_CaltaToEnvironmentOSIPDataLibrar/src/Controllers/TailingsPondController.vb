' Serves the tailings pond areas page as the "TailingsPondAreas" view rendered inside the "Modal"
' master layout.
Imports Elmah
Imports System.Web.Mvc

Namespace Controllers

  Public Class TailingsPondController
    Inherits System.Web.Mvc.Controller

    Function TailingsPondAreas() As ActionResult
      Return View("TailingsPondAreas", "Modal")
    End Function

  End Class
End Namespace
