' A Web Forms view engine that fills in the masterPageName app setting whenever a view is
' requested without a master name, then passes the request to the standard lookup.
Imports System.Web.Configuration
Imports System.Web.Mvc

Public Class ThemedViewEngine
    Inherits WebFormViewEngine

    Public Overrides Function FindView(ByVal controllerContext As ControllerContext, ByVal viewName As String, ByVal masterName As String, ByVal useCache As Boolean) As ViewEngineResult
        If String.IsNullOrEmpty(masterName) Then
            masterName = System.Configuration.ConfigurationManager.AppSettings("masterPageName")
        End If

        Return MyBase.FindView(controllerContext, viewName, masterName, useCache)
    End Function

End Class
