Imports System.Web.Mvc
Imports System.Web.Script.Serialization
Imports System.IO

''' <summary>
''' Model Binder for Binding models from JSON Requests
''' </summary>
''' <remarks></remarks>
Public Class JsonModelBinder
    Inherits DefaultModelBinder

    ''' <summary>
    ''' Replaces the default binder for the whole application. Only requests whose content type
    ''' contains "application/json" skip the standard form and query-string binding.
    ''' </summary>
    Public Overrides Function BindModel(controllerContext As ControllerContext, bindingContext As ModelBindingContext) As Object
        If Not IsJSONRequest(controllerContext) Then
            Return MyBase.BindModel(controllerContext, bindingContext)
        End If

        'Get the JSON data that's been posted
        Dim request = controllerContext.HttpContext.Request

        'Get the JSON data out of the request object
        Dim jsonStringData = (New StreamReader(request.InputStream)).ReadToEnd()
        ' The whole body becomes the model in one step, so the base binder's per-property
        ' binding does not run for JSON requests.
        Return (New JavaScriptSerializer()).Deserialize(jsonStringData, bindingContext.ModelMetadata.ModelType)
    End Function

    Private Shared Function IsJSONRequest(controllerContext As ControllerContext) As Boolean
        Dim contentType = controllerContext.HttpContext.Request.ContentType
        Return contentType.Contains("application/json")
    End Function
End Class
