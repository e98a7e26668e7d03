' Master page code-behind whose load handler runs no code.
Imports System.Web.UI

Public Class AEMERIS
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
