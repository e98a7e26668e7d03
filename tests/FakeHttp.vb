Imports System.Collections.Specialized
Imports System.Web

''' <summary>
''' A request as the sites see it, for calling controller actions in tests: query string, form,
''' URL, Server.MapPath against a site folder, Items and Application state.
''' </summary>
Friend Class FakeHttpContext
    Inherits HttpContextBase

    ''' <summary>
    ''' Holds the same collection objects the constructor passes to FakeRequest, not copies, so a
    ''' test that keeps its own query or form collection can still change it after construction and
    ''' the action will see the change.
    ''' </summary>
    Private ReadOnly _request As FakeRequest
    ''' <summary>
    ''' ApplyAppPathModifier hands every path back unchanged, so URLs that MVC builds through the
    ''' response come out exactly as routed.
    ''' </summary>
    Private ReadOnly _response As New FakeResponse
    ''' <summary>
    ''' Resolves "~/" paths against the site folder given to the constructor; with the default empty
    ''' site, "~/" is the repository root itself.
    ''' </summary>
    Private ReadOnly _server As FakeServer
    ''' <summary>
    ''' Each context has its own empty Hashtable, so Items written during one test are never visible
    ''' through another context.
    ''' </summary>
    Private ReadOnly _items As New Hashtable
    ''' <summary>
    ''' Each context starts with empty application state; DatasetOnGet fills it for every controller
    ''' it builds, as nothing is shared between contexts.
    ''' </summary>
    Private ReadOnly _application As New FakeApplicationState

    ''' <param name="site">The site folder "~/" maps to, relative to the repository root (e.g. "002_ixdeliaosiplightboxserver/src").</param>
    Public Sub New(Optional query As NameValueCollection = Nothing, Optional form As NameValueCollection = Nothing,
                   Optional url As String = "http://127.0.0.1/", Optional site As String = "")
        ' If substitutes empty collections for missing ones, so QueryString and Form never return
        ' Nothing. A malformed url makes New Uri throw here, at construction, rather than later
        ' inside an action.
        _request = New FakeRequest(If(query, New NameValueCollection), If(form, New NameValueCollection), New Uri(url))
        _server = New FakeServer(site)
    End Sub

    ''' <summary>
    ''' Each override returns the instance built in the constructor every time, so what an action
    ''' writes to Items or Application can be read back by the test. HttpContextBase members not
    ''' overridden here throw NotImplementedException, so an action that touches one of them, for
    ''' example Session, fails the test.
    ''' </summary>
    Public Overrides ReadOnly Property Request As HttpRequestBase
        Get
            Return _request
        End Get
    End Property

    Public Overrides ReadOnly Property Response As HttpResponseBase
        Get
            Return _response
        End Get
    End Property

    Public Overrides ReadOnly Property Server As HttpServerUtilityBase
        Get
            Return _server
        End Get
    End Property

    Public Overrides ReadOnly Property Items As IDictionary
        Get
            Return _items
        End Get
    End Property

    Public Overrides ReadOnly Property Application As HttpApplicationStateBase
        Get
            Return _application
        End Get
    End Property
End Class

''' <summary>
''' Supplies only the query string, form, URL, application path and server variables; any other
''' HttpRequestBase member an action reads throws NotImplementedException.
''' </summary>
Friend Class FakeRequest
    Inherits HttpRequestBase

    Private ReadOnly _query As NameValueCollection
    Private ReadOnly _form As NameValueCollection
    Private ReadOnly _url As Uri

    Public Sub New(query As NameValueCollection, form As NameValueCollection, url As Uri)
        _query = query
        _form = form
        _url = url
    End Sub

    Public Overrides ReadOnly Property QueryString As NameValueCollection
        Get
            Return _query
        End Get
    End Property

    Public Overrides ReadOnly Property Form As NameValueCollection
        Get
            Return _form
        End Get
    End Property

    Public Overrides ReadOnly Property Url As Uri
        Get
            Return _url
        End Get
    End Property

    ''' <summary>
    ''' With an application path of "/", virtual paths such as "~/x" resolve to "/x" when MVC builds
    ''' URLs.
    ''' </summary>
    Public Overrides ReadOnly Property ApplicationPath As String
        Get
            Return "/"
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVariables As NameValueCollection
        Get
            ' A new empty collection comes back on every call, so any lookup yields Nothing and
            ' anything written to it is lost.
            Return New NameValueCollection
        End Get
    End Property
End Class

Friend Class FakeResponse
    Inherits HttpResponseBase

    Public Overrides Function ApplyAppPathModifier(virtualPath As String) As String
        Return virtualPath
    End Function
End Class

Friend Class FakeServer
    Inherits HttpServerUtilityBase

    Private ReadOnly _site As String

    Public Sub New(site As String)
        _site = site
    End Sub

    ''' <summary>
    ''' Goes four directories up from the test assembly's base directory, to what the tests treat as
    ''' the repository root, then into _site, then into the path. TrimStart strips any run of
    ''' leading "~" and "/" characters, so "~/x", "/x" and "x" all map to the same file. Example:
    ''' site "002_ixdeliaosiplightboxserver/src" with "~/App_Data/mail/new" gives
    ''' &lt;root&gt;/002_ixdeliaosiplightboxserver/src/App_Data/mail/new, and GetFullPath collapses
    ''' the ".." segments.
    ''' </summary>
    Public Overrides Function MapPath(path As String) As String
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../..", _site, path.TrimStart("~"c, "/"c)))
    End Function
End Class

''' <summary>
''' Implements only the indexer. The keys use the default case-sensitive string comparer, so a
''' reader must spell a name exactly as the writer did.
''' </summary>
Friend Class FakeApplicationState
    Inherits HttpApplicationStateBase

    Private ReadOnly _values As New Dictionary(Of String, Object)

    Default Public Overrides Property Item(name As String) As Object
        Get
            Dim value As Object = Nothing
            ' TryGetValue leaves value as Nothing when the name is missing, so an unknown name
            ' reads as Nothing instead of throwing.
            _values.TryGetValue(name, value)
            Return value
        End Get
        Set(value As Object)
            ' Adds the name or replaces its earlier value; setting Nothing stores a Nothing entry
            ' rather than removing the name.
            _values(name) = value
        End Set
    End Property
End Class

''' <summary>What the tests of 001's dataset views share.</summary>
Friend Module DatasetTestSupport

    ''' <summary>
    ''' DataQueries takes HttpRuntime.Cache, and Mono's HttpRuntime would then put the web configuration
    ''' system (no Web.config here) in place of the test run's unless its default is already set.
    ''' </summary>
    Public Sub KeepTestConfiguration()
        ' NonPublic and Static are needed because the member read through reflection below is a
        ' private static field.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static
        ' If the field does not exist, GetField returns Nothing and the next line throws a
        ' NullReferenceException, so the test class fails at initialisation rather than partway
        ' through a test.
        Dim config = GetType(System.Web.Configuration.WebConfigurationManager).GetField("config", flags)
        ' Calls the field type's static parameterless GetInstance (so the target and arguments are
        ' Nothing) and stores the result in the static field. The test classes call this from
        ' their shared constructors, which run before any provider touches HttpRuntime.Cache.
        config.SetValue(Nothing, config.FieldType.GetMethod("GetInstance", flags).Invoke(Nothing, Nothing))
    End Sub

    ''' <summary>Provider parameters from name/value pairs.</summary>
    Public Function Params(ParamArray pairs As String()) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter)
        Dim list As New List(Of CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter)
        ' Steps through the arguments two at a time as name, value. A trailing name with no value
        ' is dropped, and Params() with no arguments runs no iterations and gives an empty list.
        ' Example: Params("Project", "8") yields one Parameter("Project", "8").
        For i = 0 To pairs.Length - 2 Step 2
            list.Add(New CaltaTo.Environment.OSIP.DataLibrary.Models.Parameter(pairs(i), pairs(i + 1)))
        Next
        Return list
    End Function

    ''' <summary>The oil sands stand-in of tests/app.config, read through 003's client.</summary>
    Public Function OilSands() As CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi.OilSands_Entities
        ' Reads the setting and builds a new client on every call; if the key is missing, New Uri
        ' receives Nothing and throws.
        Return New CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi.OilSands_Entities(New Uri(System.Configuration.ConfigurationManager.AppSettings("oilSandsApiDataService")))
    End Function

    ''' <summary>The oil sands stand-in's yearly summaries of one project, by year.</summary>
    Public Function ProjectRows(projectId As Integer) As List(Of ixdelia.osip.data.OilSandsApi.YearlySummaryByProject)
        ' The Where filter is part of the client query, but ToList runs it before OrderBy, so rows
        ' are sorted by year in memory. Tests compare providers' sequences against this
        ' ascending-year order.
        Return OilSands().YearlySummariesByProject.Where(Function(s) s.ProjectId = projectId).ToList().OrderBy(Function(s) s.Year).ToList()
    End Function

    ''' <summary>ReportRenderer maps "~/" through HttpContext.Current: a request of 001's site folder.</summary>
    Private Class SiteRequest
        Inherits Hosting.SimpleWorkerRequest

        ''' <summary>
        ''' Computed once per AppDomain with the same four-levels-up rule as FakeServer.MapPath, and
        ''' normalised by GetFullPath.
        ''' </summary>
        Private Shared ReadOnly Site As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../001_CaltaToEnvironmentOSIPDataLibrar/src"))

        Public Sub New()
            ' Sets the application's virtual root to "/" and its physical folder to Site, with an
            ' empty page and query; page output goes into a StringWriter that nothing reads.
            MyBase.New("/", Site, "", "", New IO.StringWriter())
        End Sub

        Public Overrides Function MapPath(virtualPath As String) As String
            ' Unlike FakeServer.MapPath, the result is not passed through GetFullPath, but Site is
            ' already absolute.
            Return IO.Path.Combine(Site, virtualPath.TrimStart("~"c, "/"c))
        End Function
    End Class

    ''' <summary>A DatasetController of 001 on a GET with this query, its application state loaded as Application_Start does.</summary>
    Public Function DatasetOnGet(Optional query As String = "") As CaltaTo.Environment.OSIP.DataLibrary.Controllers.DatasetController
        ' Stored in the AppDomain data before the HttpContext on the next line is built, giving
        ' the runtime an application virtual path of "/" that matches SiteRequest's.
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        ' Replaces HttpContext.Current on every call, so code reading the static context sees the
        ' site folder of the most recent DatasetOnGet.
        HttpContext.Current = New HttpContext(New SiteRequest())
        ' ParseQueryString turns "ProjectId=6&Width=705" into a collection with those two keys;
        ' the default empty query gives an empty collection.
        Dim context As New FakeHttpContext(HttpUtility.ParseQueryString(query), site:="001_CaltaToEnvironmentOSIPDataLibrar/src")
        ' Maps each Mapping element's View attribute to its ProviderType attribute. ToDictionary
        ' throws if two mappings share a View, or if a Mapping has no View attribute, because the
        ' key would be Nothing.
        context.Application("ProviderMappings") = XDocument.Load(context.Server.MapPath("~/ViewToProviderMapping.xml")).
            Descendants("Mapping").ToDictionary(Function(m) m.@View, Function(m) m.@ProviderType)
        Dim reports As New List(Of CaltaTo.Environment.OSIP.DataLibrary.ReportInfo)
        For Each el In XDocument.Load(context.Server.MapPath("~/ReportProperties.xml")).Descendants("Report")
            Dim r As New CaltaTo.Environment.OSIP.DataLibrary.ReportInfo With {.Name = el.@Name}
            ' Every child of a Report except its Parameters element becomes a property, keyed by
            ' the element's local name with its text as the value.
            For Each child In el.Elements.Where(Function(c) c.Name.LocalName <> "Parameters")
                r.Properties.Add(child.Name.LocalName, child.Value)
            Next
            ' Descendants finds Parameter elements at any depth under the report; each maps its
            ' Name attribute to its Property attribute.
            For Each p In el.Descendants("Parameter")
                r.ParameterPropertyMappings.Add(p.@Name, p.@Property)
            Next
            reports.Add(r)
        Next
        context.Application("ReportProperties") = reports
        Dim routeData As New System.Web.Routing.RouteData
        ' MVC view engines use the "controller" route value to pick the view folder, so rendered
        ' views resolve under Dataset.
        routeData.Values("controller") = "Dataset"
        Dim controller As New CaltaTo.Environment.OSIP.DataLibrary.Controllers.DatasetController
        controller.ControllerContext = New System.Web.Mvc.ControllerContext(context, routeData, controller)
        ' Every call builds a new context, application state and controller, so the tests call
        ' DatasetOnGet once for each action they run.
        Return controller
    End Function

End Module

''' <summary>The sites that start.sh started (ports of stubs/ports.env): their pages, with the views rendered.</summary>
Friend Module StartedSites

    ''' <summary>GETs the address without following a redirect: the status code, the Location header and the body.</summary>
    Public Function Fetch(url As String) As (Status As Integer, Location As String, Body As String)
        ' The DirectCast holds only for http and https addresses; any other scheme makes
        ' WebRequest.Create return a different type, and the cast throws.
        Dim request = DirectCast(Net.WebRequest.Create(url), Net.HttpWebRequest)
        ' With auto-redirect off, a 3xx response is returned as is, so callers can check its
        ' status and Location.
        request.AllowAutoRedirect = False
        Dim response As Net.HttpWebResponse
        Try
            ' GetResponse throws a WebException for 4xx and 5xx statuses. The filter below takes
            ' the response carried by that exception, so error pages still come back with their
            ' status and body. Failures with no response, such as a refused connection or a
            ' timeout, propagate to the test.
            response = DirectCast(request.GetResponse(), Net.HttpWebResponse)
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            response = DirectCast(ex.Response, Net.HttpWebResponse)
        End Try
        Using reader As New IO.StreamReader(response.GetResponseStream())
            ' The headers indexer gives Nothing when there is no Location header.
            Return (CInt(response.StatusCode), response.Headers("Location"), reader.ReadToEnd())
        End Using
    End Function

End Module
