' Extends MVC's error handling so that handled exceptions also reach ELMAH. After the base handler
' runs, an exception it marked as handled is first raised as an ELMAH error signal. It is written
' directly to the default error log only when no context or signal is available and the
' elmah/errorFilter assertion does not match.
Imports System.Web.Mvc
Imports Elmah
Imports System.Web

Public Class LogAndHandleErrorAttribute
    Inherits HandleErrorAttribute

    Public Overrides Sub OnException(ByVal context As ExceptionContext)
        MyBase.OnException(context)

        Dim e As Exception = context.Exception
        ' The short-circuit order matters: a successful signal ends the work, so the filter is
        ' consulted only on the direct-log path.
        If context.ExceptionHandled AndAlso Not RaiseErrorSignal(e) AndAlso Not IsFiltered(context) Then
            LogException(e)
        End If

    End Sub

    Private Shared Function RaiseErrorSignal(ByVal e As Exception) As Boolean
        Dim context As HttpContext = HttpContext.Current
        If context Is Nothing Then Return False
        Dim signal As ErrorSignal = ErrorSignal.FromContext(context)
        If signal Is Nothing Then Return False
        signal.Raise(e, context)
        Return True
    End Function

    Private Shared Function IsFiltered(ByVal context As ExceptionContext) As Boolean
        Dim config As ErrorFilterConfiguration = TryCast(context.HttpContext.GetSection("elmah/errorFilter"), ErrorFilterConfiguration)
        If config Is Nothing Then
            Return False
        End If

        Dim testContext As New ErrorFilterModule.AssertionHelperContext(context.Exception, HttpContext.Current)
        Return config.Assertion.Test(testContext)
    End Function

    Private Shared Sub LogException(ByVal e As Exception)
        Dim context As HttpContext = HttpContext.Current
        ErrorLog.GetDefault(context).Log(New [Error](e, context))
    End Sub
End Class
