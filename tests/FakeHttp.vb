Imports System.Collections.Specialized
Imports System.Web

''' <summary>
''' A request as the sites see it, for calling controller actions in tests: query string, form,
''' URL, Server.MapPath against a site folder, Items and Application state.
''' </summary>
Friend Class FakeHttpContext
    Inherits HttpContextBase

    Private ReadOnly _request As FakeRequest
    Private ReadOnly _response As New FakeResponse
    Private ReadOnly _server As FakeServer
    Private ReadOnly _items As New Hashtable
    Private ReadOnly _application As New FakeApplicationState

    ''' <param name="site">The site folder "~/" maps to, relative to the repository root (e.g. "002_ixdeliaosiplightboxserver/src").</param>
    Public Sub New(Optional query As NameValueCollection = Nothing, Optional form As NameValueCollection = Nothing,
                   Optional url As String = "http://127.0.0.1/", Optional site As String = "")
        _request = New FakeRequest(If(query, New NameValueCollection), If(form, New NameValueCollection), New Uri(url))
        _server = New FakeServer(site)
    End Sub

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

    Public Overrides ReadOnly Property ApplicationPath As String
        Get
            Return "/"
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVariables As NameValueCollection
        Get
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

    Public Overrides Function MapPath(path As String) As String
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../..", _site, path.TrimStart("~"c, "/"c)))
    End Function
End Class

Friend Class FakeApplicationState
    Inherits HttpApplicationStateBase

    Private ReadOnly _values As New Dictionary(Of String, Object)

    Default Public Overrides Property Item(name As String) As Object
        Get
            Dim value As Object = Nothing
            _values.TryGetValue(name, value)
            Return value
        End Get
        Set(value As Object)
            _values(name) = value
        End Set
    End Property
End Class
