' Stand-in server for the remote services (OData v1-3, OData v4, ArcGIS map service): one HttpListener on 127.0.0.1.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Stand-in for the remote services: one HttpListener on 127.0.0.1 (port from the first argument,
''' else STANDIN_PORT, else 8100) that hands each request to the registered service with the
''' longest matching path prefix, answers 404 otherwise, logs one line per request and runs until
''' killed. Every class in this assembly that implements IStandInService and has a constructor
''' without parameters is registered by reflection, so a new service needs no line here.
''' </summary>
Module Program

    ''' <summary>stubs/data: the folder of the services' model and data files (env STANDIN_DATA overrides).</summary>
    Public ReadOnly Property DataRoot As String
        Get
            Dim fromEnv = Environment.GetEnvironmentVariable("STANDIN_DATA")
            If Not String.IsNullOrEmpty(fromEnv) Then Return fromEnv
            Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            While dir IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(dir.FullName, "ODataStandIn"))
                dir = dir.Parent
            End While
            If dir Is Nothing Then Throw New DirectoryNotFoundException("stubs/data not found above " & AppDomain.CurrentDomain.BaseDirectory)
            Return Path.Combine(dir.FullName, "data")
        End Get
    End Property

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), Environment.GetEnvironmentVariable("STANDIN_PORT"))
        If String.IsNullOrEmpty(port) Then port = "8100"

        Dim services = (From t In Assembly.GetExecutingAssembly().GetTypes()
                        Where GetType(IStandInService).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso Not t.IsInterface AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing
                        Select CType(Activator.CreateInstance(t), IStandInService)).
                       OrderByDescending(Function(s) s.PathPrefix.Length).ToList()

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("stand-in listening on http://127.0.0.1:" & port & "/ with " & String.Join(", ", services.Select(Function(s) s.PathPrefix)))

        While True
            Dim context = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Serve(context, services))
        End While
    End Sub

    ''' <summary>Sends a buffered ODataLib response (v1-3 or v4): its status, headers and body.</summary>
    Friend Sub Send(response As HttpListenerResponse, statusCode As Integer, headers As IEnumerable(Of KeyValuePair(Of String, String)), body As MemoryStream)
        response.StatusCode = statusCode
        For Each h In headers
            If h.Key.Equals("Content-Type", StringComparison.OrdinalIgnoreCase) Then response.ContentType = h.Value Else response.Headers(h.Key) = h.Value
        Next
        Dim bytes = body.ToArray()
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub Serve(context As HttpListenerContext, services As List(Of IStandInService))
        Dim path = context.Request.Url.AbsolutePath
        Try
            Dim service = services.FirstOrDefault(Function(s) path.Equals(s.PathPrefix, StringComparison.OrdinalIgnoreCase) OrElse path.StartsWith(s.PathPrefix & "/", StringComparison.OrdinalIgnoreCase))
            If service Is Nothing Then
                context.Response.StatusCode = 404
            Else
                service.Handle(context, path.Substring(service.PathPrefix.Length))
            End If
        Catch ex As Exception
            Console.WriteLine("  error: " & ex.ToString())
            Try
                context.Response.StatusCode = 500
            Catch
            End Try
        Finally
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & context.Request.HttpMethod & " " & context.Request.Url.PathAndQuery & " -> " & context.Response.StatusCode)
            Try
                context.Response.Close()
            Catch
            End Try
        End Try
    End Sub

End Module
