' Sets up MVC routing when the application starts. When a perfMon query parameter is present, it
' also times each request, using a Stopwatch stored in HttpContext.Items that is started in
' BeginRequest and read back in EndRequest. The elapsed time is written to the response only when
' perfMon is exactly "true"; any other value times the request without output.
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing

Public Class MvcApplication
    Inherits System.Web.HttpApplication

    Shared Sub RegisterRoutes(ByVal routes As RouteCollection)
        ' Requests for .axd handler resources bypass MVC routing, so those handlers serve them
        ' instead of a controller.
        routes.IgnoreRoute("{resource}.axd/{*pathInfo}")

        routes.IgnoreRoute("ChartImg.axd/{*pathInfo}")

        ' MapRoute takes the following parameters, in the specified order:
        ' (Name, URL, Defaults)
        routes.MapRoute( _
            "Default", _
            "{controller}/{action}/{id}", _
            New With {.controller = "Home", .action = "Index", .id = UrlParameter.Optional} _
        )

    End Sub

    Sub Application_Start()

        AreaRegistration.RegisterAllAreas()
        RegisterRoutes(RouteTable.Routes)
        ' Adds this namespace to the ones searched first when resolving controller types.
        ControllerBuilder.Current.DefaultNamespaces.Add("com.ixdelia.osip.lightboxserver")
    End Sub
    Public Sub Application_BeginRequest()
        ' Create Stopwatch and start it
        If (Request.QueryString("perfMon") IsNot Nothing) Then
            Dim stopWatch As System.Diagnostics.Stopwatch = New System.Diagnostics.Stopwatch()
            HttpContext.Current.Items("Stopwatch") = stopWatch
            stopWatch.Start()
        End If

    End Sub

    Public Sub Application_EndRequest()
        If (Request.QueryString("perfMon") IsNot Nothing) Then
            ' This relies on BeginRequest having stored the stopwatch under the same "Stopwatch"
            ' key during the same request.
            Dim stopWatch As System.Diagnostics.Stopwatch = CType(HttpContext.Current.Items("Stopwatch"), System.Diagnostics.Stopwatch)
            stopWatch.[Stop]()
            Dim requestTime As TimeSpan = stopWatch.Elapsed

            ' A request of 1234.5678 ms is shown as "Load Time: 1,234.568 ms".
            Dim displayString As String = String.Format("Load Time: {0} ms", requestTime.TotalMilliseconds.ToString("##,##0.000"))
            If (Request.QueryString("perfMon").ToString = "true") Then
                HttpContext.Current.Response.Write(If(displayString, ""))
            End If

        End If
    End Sub
End Class
