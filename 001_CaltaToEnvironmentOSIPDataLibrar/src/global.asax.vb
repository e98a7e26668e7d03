' Sets up the MVC application at start. It hands JSON handling to the custom binder, registers
' routes, installs the themed view engine and loads two XML files into Application state.
' LoadMappings stores a view-to-provider-type dictionary under "ProviderMappings", and
' LoadReportProperties stores a list of ReportInfo under "ReportProperties".
Imports System.Web.Mvc
Imports System.Web.Routing
Imports System.Xml.Linq
Imports System.Web.Script.Serialization

Public Class MvcApplication
    Inherits System.Web.HttpApplication

    Public Shared Sub RegisterRoutes(ByVal routes As RouteCollection)
        'Ignore any requests to findstate routes
        routes.IgnoreRoute("{resource}.axd/{*pathInfo}")

        'Ignore Chart Image handler route
        routes.IgnoreRoute("ChartImg.axd/{*pathInfo}")
        routes.IgnoreRoute("{controller}/ChartImg.axd/{*pathInfo}")
        routes.IgnoreRoute("{controller}/{action}/ChartImg.axd/{*pathInfo}")
        'MapRoute takes the following parameters, in the specified order:
        '(1) Route name
        '(2) URL with parameters
        '(3) Default values
        routes.MapRoute( _
            "Default", _
            "{controller}/{action}/{id}", _
            New With {.controller = "Home", .action = "Index", .id = ""} _
        )

    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        'Ensure the session object is created
        Dim s = Session.SessionID
    End Sub

    Sub Application_Start()
        ' The built-in JSON value provider is removed so that JSON bodies stay in the request
        ' stream for JsonModelBinder, which reads and deserializes them itself. First throws if no
        ' such factory is registered.
        Dim factory = ValueProviderFactories.Factories.OfType(Of JsonValueProviderFactory)().First()
        ValueProviderFactories.Factories.Remove(factory)
        ModelBinders.Binders.DefaultBinder = New JsonModelBinder()
        RegisterRoutes(RouteTable.Routes)
        ViewEngines.Engines.Clear()
        ViewEngines.Engines.Add(New ThemedViewEngine())
        LoadMappings()
        LoadReportProperties()
    End Sub

    Private Sub LoadMappings()
        Dim doc = XDocument.Load(Server.MapPath("~/ViewToProviderMapping.xml"))

        Dim map = New Dictionary(Of String, String)
        For Each el In doc.Descendants("Mapping")
            ' Dictionary.Add throws on a repeated View attribute, so each view can be mapped only
            ' once.
            map.Add(el.@View, el.@ProviderType)
        Next

        Application.Add("ProviderMappings", map)
    End Sub

    Private Sub LoadReportProperties()
        Dim doc = XDocument.Load(Server.MapPath("~/ReportProperties.xml"))
        Dim reports As New List(Of ReportInfo)
        For Each el In doc.Descendants("Report")
            Dim r = New ReportInfo() With {.Name = el.@Name}
            For Each child In el.Elements
                ' Each child element other than Parameters becomes a name/value property, while
                ' each Parameter under Parameters maps its Name to its Property attribute.
                If child.Name.LocalName <> "Parameters" Then
                    r.Properties.Add(child.Name.LocalName, child.Value)
                Else
                    For Each p In child.Descendants("Parameter")
                        r.ParameterPropertyMappings.Add(p.@Name, p.@<Property>)
                    Next
                End If
            Next
            reports.Add(r)
        Next
        Application.Add("ReportProperties", reports)
    End Sub
End Class
