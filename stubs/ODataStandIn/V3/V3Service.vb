' Stand-in engine for the remote OData v1-3 services (WCF Data Services style, Atom payloads written
' with ODataLib, Microsoft.Data.OData 5.6.4). Every answer is computed from the service's model and
' data files under stubs/data/<service>/; nothing is canned.
'
' To add a service on this engine:
'  1. Write stubs/data/<service>/model.txt (format: see V3Model) with the namespace the client's
'     ResolveType/ResolveName expect (for example AQArchiveModel), the container name, "version 2"
'     (or 3), and one "entity" block per type with its properties and navigations.
'  2. Put one small <EntitySet>.json (an array of objects) per entity set next to it. Dates are
'     strings ("2015-06-30T00:00:00"); extra fields serve as navigation join fields.
'  3. Add a class in stubs/ODataStandIn/V3/ with a constructor without parameters:
'        Public Class AQArchiveService
'            Inherits V3Service
'            Public Sub New()
'                MyBase.New("/aqarchive", "aqarchive")
'            End Sub
'            Protected Overrides Sub Prepare()   ' optional: computed rows and service operations
'                AddOperation("GetMeasurements", "Measurements", Function(r) ...rows from r.Param("stationId")...)
'                AddOperation("GetMeasurementsCount", Nothing, Function(r) count)   ' primitive answer (XML)
'            End Sub
'        End Class
'     Program registers it by reflection. An operation that returns rows of an entity set gets
'     $filter/$orderby/$skip/$top/$expand applied after it, like a set.
'
' Served, as the clients send it: service document and $metadata (the service roots are the OData
' links the data pages show), Set, Set(key), Set(key)/Nav, Set/$count, service operations, $filter
' (see V3Expression), $orderby (several keys, desc), $skip, $top, $expand (nested paths, comma
' lists), $select. Unknown set or key: 404; bad option or unknown navigation in $expand: 400; null
' single navigation: 204. DataServiceVersion of the answer = the lower of the model's version and
' the request's MaxDataServiceVersion.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports Microsoft.Data.OData

Public Class V3Service
    Implements IStandInService

    Private ReadOnly _prefix As String
    Protected ReadOnly Model As V3Model
    Private ReadOnly Operations As New Dictionary(Of String, Tuple(Of String, Func(Of V3Request, Object)))

    Public Sub New(prefix As String, folderName As String)
        _prefix = prefix
        Model = V3Model.Load(Path.Combine(Program.DataRoot, folderName))
        Prepare()
    End Sub

    Public ReadOnly Property PathPrefix As String Implements IStandInService.PathPrefix
        Get
            Return _prefix
        End Get
    End Property

    ''' <summary>Hook for a service: add computed rows (EntitySet(name).Add) and service operations (AddOperation).</summary>
    Protected Overridable Sub Prepare()
    End Sub

    ''' <summary>The entity type behind an entity set, whose Rows and Add serve computed rows.</summary>
    Protected Function EntitySet(name As String) As V3EntityType
        Return Model.Sets(name)
    End Function

    ''' <summary>Registers a service operation; resultSet names the entity set of the rows it returns, or Nothing for one primitive value.</summary>
    Protected Sub AddOperation(name As String, resultSet As String, handler As Func(Of V3Request, Object))
        Operations(name) = Tuple.Create(resultSet, handler)
    End Sub

    Public Sub Handle(context As HttpListenerContext, relativePath As String) Implements IStandInService.Handle
        Dim request = context.Request
        Dim root = request.Url.GetLeftPart(UriPartial.Authority) & _prefix & "/"
        Dim requested = Model.MaxVersion
        Dim maxHeader = request.Headers("MaxDataServiceVersion")
        If Not String.IsNullOrEmpty(maxHeader) Then requested = Math.Min(requested, CInt(Math.Floor(Double.Parse(maxHeader.Split(";"c)(0), CultureInfo.InvariantCulture))))
        Dim message As New ResponseMessage()
        Try
            Answer(message, root, Uri.UnescapeDataString(relativePath.Trim("/"c)), request.QueryString, CType(Math.Max(requested, 1) - 1, ODataVersion))
        Catch ex As Exception
            Dim status = If(TypeOf ex Is V3HttpException, CType(ex, V3HttpException).Status, If(TypeOf ex Is FormatException OrElse TypeOf ex Is ODataException, 400, 500))
            If status = 500 Then Console.WriteLine("  " & ex.ToString())
            message = New ResponseMessage With {.StatusCode = status}
            Using w As New ODataMessageWriter(message, Settings(root, ODataVersion.V1))
                w.WriteError(New ODataError With {.ErrorCode = status.ToString(), .Message = ex.Message}, False)
            End Using
        End Try
        message.CopyTo(context.Response)
    End Sub

    Private Shared Function Settings(root As String, version As ODataVersion) As ODataMessageWriterSettings
        Dim s As New ODataMessageWriterSettings With {.BaseUri = New Uri(root), .Version = version, .Indent = False}
        s.SetContentType(ODataFormat.Atom)
        Return s
    End Function

    Private Sub Answer(message As ResponseMessage, root As String, path As String, query As NameValueCollection, version As ODataVersion)
        If path = "" Then
            Using w As New ODataMessageWriter(message, Settings(root, version), Model.Edm)
                w.WriteServiceDocument(New ODataWorkspace With {.Collections = Model.Sets.Keys.Select(Function(s) New ODataResourceCollectionInfo With {.Url = New Uri(root & s)}).ToList()})
            End Using
            Return
        End If
        If path = "$metadata" Then
            Dim s As New ODataMessageWriterSettings With {.Version = version}
            Using w As New ODataMessageWriter(message, s, Model.Edm)
                w.WriteMetadataDocument()
            End Using
            Return
        End If

        ' Walk the path: a set or service operation, then keys and navigation segments.
        Dim type As V3EntityType = Nothing
        Dim rows As List(Of V3Entity) = Nothing
        Dim found As V3Entity = Nothing, isSingle = False, countOnly = False
        Dim segments = SplitPath(path)
        For i = 0 To segments.Count - 1
            Dim name = segments(i), keyText As String = Nothing
            Dim paren = name.IndexOf("("c)
            If paren > 0 AndAlso name.EndsWith(")") Then
                keyText = name.Substring(paren + 1, name.Length - paren - 2)
                name = name.Substring(0, paren)
                If keyText.Trim() = "" Then keyText = Nothing
            End If
            If i = 0 Then
                If Operations.ContainsKey(name) Then
                    Dim op = Operations(name)
                    Dim result = op.Item2(New V3Request With {.Query = query})
                    If op.Item1 Is Nothing Then
                        Using w As New ODataMessageWriter(message, Settings(root, version), Model.Edm)
                            w.WriteProperty(New ODataProperty With {.Name = name, .Value = result})
                        End Using
                        Return
                    End If
                    type = Model.Sets(op.Item1)
                    rows = CType(result, IEnumerable(Of V3Entity)).ToList()
                ElseIf Model.Sets.ContainsKey(name) Then
                    type = Model.Sets(name)
                    rows = type.Rows.ToList()
                Else
                    Throw New V3HttpException(404, "Resource not found for the segment '" & name & "'.")
                End If
            ElseIf name = "$count" AndAlso Not isSingle Then
                countOnly = True
                Continue For
            Else
                Dim nav As V3Navigation = Nothing
                If Not isSingle OrElse Not type.Navigations.TryGetValue(name, nav) Then Throw New V3HttpException(404, "Resource not found for the segment '" & name & "'.")
                type = nav.Target
                rows = nav.Resolve(found)
                isSingle = Not nav.Many
                found = rows.FirstOrDefault()
                If isSingle AndAlso found Is Nothing Then
                    message.StatusCode = 204
                    message.SetHeader("DataServiceVersion", "1.0;")
                    Return
                End If
            End If
            If keyText IsNot Nothing Then
                found = FindByKey(type, rows, keyText)
                If found Is Nothing Then Throw New V3HttpException(404, "Resource not found for the segment '" & segments(i) & "'.")
                isSingle = True
            End If
        Next

        Dim expand = ExpandNode.Parse(query("$expand"), type)
        Dim selected As HashSet(Of String) = Nothing
        If Not String.IsNullOrEmpty(query("$select")) Then
            selected = New HashSet(Of String)(V3Expression.SplitList(query("$select")).Select(Function(s) s.Split("/"c)(0)))
            For Each s In selected
                If type.FindProperty(s) Is Nothing AndAlso Not type.Navigations.ContainsKey(s) Then Throw New V3HttpException(400, "No property '" & s & "' on type '" & type.Name & "'.")
            Next
        End If

        If isSingle Then
            Using w As New ODataMessageWriter(message, Settings(root, version), Model.Edm)
                Dim ew = w.CreateODataEntryWriter(type.EdmSet, type.Edm)
                WriteEntry(ew, found, expand, selected, root)
            End Using
            Return
        End If

        rows = ApplyQuery(rows, query)
        If countOnly Then
            message.SetHeader("Content-Type", "text/plain;charset=utf-8")
            message.SetHeader("DataServiceVersion", "2.0;")
            Dim bytes = Text.Encoding.UTF8.GetBytes(rows.Count.ToString(CultureInfo.InvariantCulture))
            message.Body.Write(bytes, 0, bytes.Length)
            Return
        End If
        rows = Page(rows, query)
        Using w As New ODataMessageWriter(message, Settings(root, version), Model.Edm)
            Dim fw = w.CreateODataFeedWriter(type.EdmSet, type.Edm)
            fw.WriteStart(New ODataFeed With {.Id = root & path})
            For Each e In rows
                WriteEntry(fw, e, expand, selected, root)
            Next
            fw.WriteEnd()
        End Using
    End Sub

    ''' <summary>$filter and $orderby applied to rows.</summary>
    Private Shared Function ApplyQuery(rows As List(Of V3Entity), q As NameValueCollection) As List(Of V3Entity)
        If Not String.IsNullOrEmpty(q("$filter")) Then
            Dim f = V3Expression.Parse(q("$filter"))
            rows = rows.Where(Function(e) True.Equals(f.Evaluate(e))).ToList()
        End If
        If Not String.IsNullOrEmpty(q("$orderby")) Then
            Dim ordered As IOrderedEnumerable(Of V3Entity) = Nothing
            For Each part In V3Expression.SplitList(q("$orderby"))
                Dim desc = part.EndsWith(" desc")
                Dim key = V3Expression.Parse(If(desc, part.Substring(0, part.Length - 5), part))
                Dim cmp = Comparer(Of Object).Create(Function(a, b) V3Expression.CompareValues(a, b))
                Dim sel = Function(e As V3Entity) key.Evaluate(e)
                If ordered Is Nothing Then
                    ordered = If(desc, rows.OrderByDescending(sel, cmp), rows.OrderBy(sel, cmp))
                Else
                    ordered = If(desc, ordered.ThenByDescending(sel, cmp), ordered.ThenBy(sel, cmp))
                End If
            Next
            rows = ordered.ToList()
        End If
        Return rows
    End Function

    ''' <summary>$skip and $top.</summary>
    Private Shared Function Page(rows As List(Of V3Entity), q As NameValueCollection) As List(Of V3Entity)
        Dim result As IEnumerable(Of V3Entity) = rows
        If Not String.IsNullOrEmpty(q("$skip")) Then result = result.Skip(Integer.Parse(q("$skip")))
        If Not String.IsNullOrEmpty(q("$top")) Then result = result.Take(Integer.Parse(q("$top")))
        Return result.ToList()
    End Function

    Private Sub WriteEntry(w As ODataWriter, e As V3Entity, expand As ExpandNode, selected As HashSet(Of String), root As String)
        Dim link = root & If(e.Type.SetName, e.Type.Name) & "(" & e.KeyText() & ")"
        Dim entry As New ODataEntry With {.TypeName = Model.Namespace_ & "." & e.Type.Name, .Id = link, .EditLink = New Uri(link)}
        entry.Properties = e.Type.Properties.Where(Function(p) selected Is Nothing OrElse selected.Contains(p.Name)).
                           Select(Function(p) New ODataProperty With {.Name = p.Name, .Value = e.GetField(p.Name)}).ToList()
        w.WriteStart(entry)
        For Each child In expand.Children
            Dim nav = e.Type.Navigations(child.Key)
            Dim navLink As New ODataNavigationLink With {.Name = nav.Name, .IsCollection = nav.Many, .Url = New Uri(link & "/" & nav.Name)}
            w.WriteStart(navLink)
            Dim related = nav.Resolve(e)
            If nav.Many Then
                w.WriteStart(New ODataFeed With {.Id = navLink.Url.ToString()})
                For Each r In related
                    WriteEntry(w, r, child.Value, Nothing, root)
                Next
                w.WriteEnd()
            ElseIf related.Count = 0 Then
                w.WriteStart(CType(Nothing, ODataEntry))
                w.WriteEnd()
            Else
                WriteEntry(w, related(0), child.Value, Nothing, root)
            End If
            w.WriteEnd()
        Next
        w.WriteEnd()
    End Sub

    ''' <summary>The row whose key (the clients look up sets with a single key only) equals the literal keyText.</summary>
    Private Shared Function FindByKey(type As V3EntityType, rows As List(Of V3Entity), keyText As String) As V3Entity
        Dim wanted = V3Expression.ParseLiteral(keyText)
        Return rows.FirstOrDefault(Function(r) V3Expression.CompareValues(r.GetField(type.Keys(0)), wanted) = 0)
    End Function

    Private Shared Function SplitPath(path As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim inQuote = False, start = 0
        For i = 0 To path.Length - 1
            If path(i) = "'"c Then inQuote = Not inQuote
            If path(i) = "/"c AndAlso Not inQuote Then
                parts.Add(path.Substring(start, i - start))
                start = i + 1
            End If
        Next
        parts.Add(path.Substring(start))
        Return parts
    End Function

    ''' <summary>A key value (String, DateTime, Int32 or Int16) as an OData URL literal, for ids and links.</summary>
    Public Shared Function FormatLiteral(v As Object) As String
        Dim inv = CultureInfo.InvariantCulture
        If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
        If TypeOf v Is DateTime Then Return "datetime'" & CDate(v).ToString("yyyy-MM-ddTHH:mm:ss", inv) & "'"
        Return Convert.ToString(v, inv)
    End Function

    ''' <summary>The tree of an $expand option, checked against the navigations of the types.</summary>
    Private Class ExpandNode
        Public ReadOnly Children As New Dictionary(Of String, ExpandNode)

        Public Shared Function Parse(text As String, type As V3EntityType) As ExpandNode
            Dim root As New ExpandNode()
            If String.IsNullOrEmpty(text) Then Return root
            For Each p In V3Expression.SplitList(text)
                Dim node = root, t = type
                For Each name In p.Split("/"c)
                    If Not t.Navigations.ContainsKey(name) Then Throw New V3HttpException(400, "Property '" & name & "' on type '" & t.Name & "' is not a valid navigation property.")
                    If Not node.Children.ContainsKey(name) Then node.Children(name) = New ExpandNode()
                    node = node.Children(name)
                    t = t.Navigations(name).Target
                Next
            Next
            Return root
        End Function
    End Class

    ''' <summary>The response, buffered until it is complete.</summary>
    Private Class ResponseMessage
        Implements IODataResponseMessage
        Public ReadOnly Body As New MemoryStream()
        Private ReadOnly _headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Property StatusCode As Integer = 200 Implements IODataResponseMessage.StatusCode

        Public ReadOnly Property Headers As IEnumerable(Of KeyValuePair(Of String, String)) Implements IODataResponseMessage.Headers
            Get
                Return _headers
            End Get
        End Property

        Public Function GetHeader(headerName As String) As String Implements IODataResponseMessage.GetHeader
            Dim v As String = Nothing
            _headers.TryGetValue(headerName, v)
            Return v
        End Function

        Public Sub SetHeader(headerName As String, headerValue As String) Implements IODataResponseMessage.SetHeader
            _headers(headerName) = headerValue
        End Sub

        Public Function GetStream() As Stream Implements IODataResponseMessage.GetStream
            Return Body
        End Function

        Public Sub CopyTo(response As HttpListenerResponse)
            Program.Send(response, StatusCode, _headers, Body)
        End Sub
    End Class

    ''' <summary>A number in [0, 1) fixed by its seeds (FNV-1a).</summary>
    Protected Shared Function Scatter(ParamArray seeds As Long()) As Double
        Dim h = 2166136261L
        For Each x In seeds
            h = ((h Xor (x And &HFFFFFFFFL)) * 16777619L) And &HFFFFFFFFL
        Next
        Return h / 4294967296.0
    End Function
End Class

''' <summary>One service-operation call: its query string, with parameters read as OData literals.</summary>
Public Class V3Request
    Public Query As NameValueCollection

    ''' <summary>The parameter as a value (5, 'a' → a, datetime'…' → Date), or Nothing when absent.</summary>
    Public Function Param(name As String) As Object
        Dim text = Query(name)
        If String.IsNullOrEmpty(text) Then Return Nothing
        Return V3Expression.ParseLiteral(text)
    End Function

End Class
