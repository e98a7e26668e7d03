' Stand-in for the OData v4 (JSON) remote services: a small generic engine. Each service answers
' from the CSDL its clients embed (stubs/data/<service>/metadata.xml, read with EdmxReader) and from
' one tab-separated file per entity set (<EntitySet>.tsv, first line = property names, empty cell =
' null). Navigations follow the CSDL's ReferentialConstraint, or joins.tsv where the CSDL has none.
' Answers are written with ODataLib 6.9 (JSON, odata.metadata=minimal): the service document and
' $metadata (the service roots are the OData links the data pages show), entity sets and key
' lookups with the options the clients send: $filter (eq, le, and, or, contains), $orderby (one
' key), $top, $select and $expand (comma lists). Unknown key: 404; bad option: 400.
Imports System.IO
Imports System.Net
Imports System.Xml
Imports Microsoft.OData.Core
Imports Microsoft.OData.Core.UriParser
Imports Microsoft.OData.Core.UriParser.Semantic
Imports Microsoft.OData.Core.UriParser.TreeNodeKinds
Imports Microsoft.OData.Edm
Imports Microsoft.OData.Edm.Csdl

Namespace Global.ODataStandIn.V4

    Public MustInherit Class ODataV4Service
        Implements IStandInService

        Private ReadOnly _prefix As String
        Private ReadOnly _folder As String
        Private ReadOnly _model As IEdmModel
        Private ReadOnly _sets As New Dictionary(Of String, List(Of Dictionary(Of String, Object)))
        Private ReadOnly _joins As New Dictionary(Of String, String())

        Protected Sub New(prefix As String, dataFolderName As String)
            _prefix = prefix
            _folder = Path.Combine(Program.DataRoot, dataFolderName)
            Using reader = XmlReader.Create(Path.Combine(_folder, "metadata.xml"))
                _model = EdmxReader.Parse(reader)
            End Using
            For Each entitySet In _model.EntityContainer.EntitySets()
                _sets(entitySet.Name) = LoadRows(entitySet)
            Next
            Dim joinFile = Path.Combine(_folder, "joins.tsv")
            If File.Exists(joinFile) Then
                ' Type.Navigation <tab> local property <tab> property of the related entity
                For Each line In File.ReadAllLines(joinFile).Where(Function(l) l.Trim() <> "")
                    Dim cells = line.Split(ControlChars.Tab)
                    _joins(cells(0)) = {cells(1), cells(2)}
                Next
            End If
        End Sub

        Public ReadOnly Property PathPrefix As String Implements IStandInService.PathPrefix
            Get
                Return _prefix
            End Get
        End Property

        Private Function LoadRows(entitySet As IEdmEntitySet) As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            Dim file = Path.Combine(_folder, entitySet.Name & ".tsv")
            If Not IO.File.Exists(file) Then Return rows
            Dim lines = IO.File.ReadAllLines(file)
            Dim header = lines(0).Split(ControlChars.Tab)
            Dim entityType = entitySet.EntityType()
            Dim kinds = header.Select(Function(h) DirectCast(entityType.FindProperty(h), IEdmStructuralProperty).Type.PrimitiveKind()).ToArray()
            For Each line In lines.Skip(1).Where(Function(l) l.Trim() <> "")
                Dim cells = line.Split(ControlChars.Tab)
                Dim row As New Dictionary(Of String, Object)
                For i = 0 To header.Length - 1
                    row(header(i)) = ParseValue(If(i < cells.Length, cells(i), ""), kinds(i))
                Next
                rows.Add(row)
            Next
            Return rows
        End Function

        Private Shared Function ParseValue(text As String, kind As EdmPrimitiveTypeKind) As Object
            If text = "" Then Return Nothing
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Select Case kind
                Case EdmPrimitiveTypeKind.Int32 : Return Integer.Parse(text, inv)
                Case EdmPrimitiveTypeKind.Decimal : Return Decimal.Parse(text, Globalization.NumberStyles.Float, inv)
                Case EdmPrimitiveTypeKind.DateTimeOffset : Return DateTimeOffset.Parse(text, inv, Globalization.DateTimeStyles.AssumeUniversal)
                Case Else : Return text
            End Select
        End Function

        Public Sub Handle(context As HttpListenerContext, relativePath As String) Implements IStandInService.Handle
            Dim response As New ResponseMessage()
            Try
                Dim url = context.Request.Url
                Dim root = New Uri(url.GetLeftPart(UriPartial.Authority) & url.AbsolutePath.Substring(0, _prefix.Length) & "/")
                Dim rel = url.AbsolutePath.Substring(_prefix.Length).Trim("/"c)
                If rel = "$metadata" Then
                    response.SetHeader("Content-Type", "application/xml")
                    response.SetHeader("OData-Version", "4.0")
                    Dim bytes = File.ReadAllBytes(Path.Combine(_folder, "metadata.xml"))
                    response.GetStream().Write(bytes, 0, bytes.Length)
                ElseIf rel = "" Then
                    Using writer As New ODataMessageWriter(response, Settings(root, Nothing), _model)
                        writer.WriteServiceDocument(ODataUtils.GenerateServiceDocument(_model))
                    End Using
                Else
                    Answer(New Uri(root, rel & url.Query), root, response)
                End If
            Catch ex As Exception
                Dim status = If(TypeOf ex Is KeyNotFoundException, 404, If(TypeOf ex Is ODataException OrElse TypeOf ex Is NotSupportedException, 400, 500))
                response = New ResponseMessage() With {.StatusCode = status}
                Using writer As New ODataMessageWriter(response, Settings(Nothing, Nothing), _model)
                    writer.WriteError(New ODataError With {.ErrorCode = status.ToString(), .Message = ex.Message}, False)
                End Using
            End Try
            response.CopyTo(context.Response)
        End Sub

        Private Function Settings(root As Uri, odataUri As ODataUri) As ODataMessageWriterSettings
            Dim result As New ODataMessageWriterSettings With {.Version = ODataVersion.V4}
            result.ODataUri = If(odataUri, New ODataUri())
            result.ODataUri.ServiceRoot = root
            result.SetContentType(ODataFormat.Json)
            Return result
        End Function

        Private Sub Answer(requestUri As Uri, root As Uri, response As ResponseMessage)
            ' A path the parser cannot resolve, such as an unknown entity set, raises an
            ' ODataException and gets 400 in this stub, where an OData v4 service answers 404.
            Dim odataUri = New ODataUriParser(_model, root, requestUri).ParseUri()
            Dim source As IEdmNavigationSource = Nothing
            Dim rows As List(Of Dictionary(Of String, Object)) = Nothing
            Dim isSingle = False
            For Each segment In odataUri.Path
                If TypeOf segment Is EntitySetSegment Then
                    source = DirectCast(segment, EntitySetSegment).EntitySet
                    rows = _sets(source.Name)
                ElseIf TypeOf segment Is KeySegment Then
                    Dim keys = DirectCast(segment, KeySegment).Keys.ToList()
                    rows = rows.Where(Function(r) keys.All(Function(k) AreEqual(Value(r, k.Key), k.Value))).ToList()
                    If rows.Count = 0 Then Throw New KeyNotFoundException("No entity with that key in " & source.Name & ".")
                    isSingle = True
                Else
                    ' Only an entity set and a key after it are served here; a navigation or
                    ' property segment after the key, which an OData v4 service resolves, gets
                    ' 400.
                    Throw New NotSupportedException("Path segment " & segment.GetType().Name & " is not supported.")
                End If
            Next

            If Not isSingle Then
                ' Of the query options only $filter, $orderby, $top, $select and $expand are read;
                ' $skip and $count are ignored, so the feed always starts at the first matching
                ' row and carries no count, unlike an OData v4 service.
                rows = Query(rows, If(odataUri.Filter Is Nothing, Nothing, odataUri.Filter.Expression), odataUri.OrderBy, odataUri.Top)
                Using messageWriter As New ODataMessageWriter(response, Settings(root, odataUri), _model)
                    Dim writer = messageWriter.CreateODataFeedWriter(DirectCast(source, IEdmEntitySetBase), source.EntityType())
                    writer.WriteStart(New ODataFeed())
                    For Each row In rows
                        WriteEntry(writer, row, source, odataUri.SelectAndExpand)
                    Next
                    writer.WriteEnd()
                End Using
            Else
                Using messageWriter As New ODataMessageWriter(response, Settings(root, odataUri), _model)
                    Dim writer = messageWriter.CreateODataEntryWriter(source, source.EntityType())
                    WriteEntry(writer, rows(0), source, odataUri.SelectAndExpand)
                End Using
            End If
        End Sub

        Private Shared Function Query(rows As IEnumerable(Of Dictionary(Of String, Object)), filter As SingleValueNode, orderBy As OrderByClause, top As Long?) As List(Of Dictionary(Of String, Object))
            If filter IsNot Nothing Then rows = rows.Where(Function(r) IsTrue(Eval(filter, r)))
            ' Only the first $orderby key is used; further keys (the clause's ThenBy chain) are
            ' ignored, where an OData v4 service sorts by each key in turn.
            If orderBy IsNot Nothing Then
                Dim key As Func(Of Dictionary(Of String, Object), Object) = Function(r) Eval(orderBy.Expression, r)
                rows = If(orderBy.Direction = OrderByDirection.Descending, rows.OrderByDescending(key, ValueComparer.Instance), rows.OrderBy(key, ValueComparer.Instance))
            End If
            If top.HasValue Then rows = rows.Take(CInt(top.Value))
            Return rows.ToList()
        End Function

        Private Sub WriteEntry(writer As ODataWriter, row As Dictionary(Of String, Object), source As IEdmNavigationSource, selectExpand As SelectExpandClause)
            Dim entityType = source.EntityType()
            writer.WriteStart(New ODataEntry With {
                .TypeName = entityType.FullName(),
                .Properties = SelectedProperties(entityType, selectExpand).Select(Function(name) New ODataProperty With {.Name = name, .Value = Value(row, name)}).ToList()})
            If selectExpand IsNot Nothing Then
                For Each item In selectExpand.SelectedItems.OfType(Of ExpandedNavigationSelectItem)()
                    Dim nav = DirectCast(item.PathToNavigationProperty.LastSegment, NavigationPropertySegment).NavigationProperty
                    Dim target = source.FindNavigationTarget(nav)
                    Dim related = Follow(source, nav, row)
                    writer.WriteStart(New ODataNavigationLink With {.Name = nav.Name, .IsCollection = nav.Type.IsCollection()})
                    If nav.Type.IsCollection() Then
                        writer.WriteStart(New ODataFeed())
                        For Each child In related
                            WriteEntry(writer, child, target, item.SelectAndExpand)
                        Next
                        writer.WriteEnd()
                    ElseIf related.Count = 0 Then
                        writer.WriteStart(DirectCast(Nothing, ODataEntry))
                        writer.WriteEnd()
                    Else
                        WriteEntry(writer, related(0), target, item.SelectAndExpand)
                    End If
                    writer.WriteEnd()
                Next
            End If
            writer.WriteEnd()
        End Sub

        ''' <summary>The selected structural properties; keys are always written so that clients can identify the entity.</summary>
        Private Shared Function SelectedProperties(entityType As IEdmEntityType, selectExpand As SelectExpandClause) As List(Of String)
            Dim all = entityType.StructuralProperties().Select(Function(p) p.Name).ToList()
            If selectExpand Is Nothing OrElse selectExpand.AllSelected Then Return all
            Dim chosen = selectExpand.SelectedItems.OfType(Of PathSelectItem)().Select(Function(p) p.SelectedPath.LastSegment).OfType(Of PropertySegment)().Select(Function(s) s.Property.Name).ToList()
            chosen.AddRange(entityType.Key().Select(Function(k) k.Name))
            Return all.Where(Function(name) chosen.Contains(name)).ToList()
        End Function

        ''' <summary>The entities a navigation property leads to from one row.</summary>
        Private Function Follow(source As IEdmNavigationSource, nav As IEdmNavigationProperty, row As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
            Dim pairs As New List(Of String())
            If nav.ReferentialConstraint IsNot Nothing Then
                pairs.AddRange(nav.ReferentialConstraint.PropertyPairs.Select(Function(p) {p.DependentProperty.Name, p.PrincipalProperty.Name}))
            Else
                pairs.Add(_joins(DirectCast(nav.DeclaringType, IEdmSchemaElement).Name & "." & nav.Name))
            End If
            Dim target = source.FindNavigationTarget(nav)
            Return _sets(target.Name).Where(Function(t) pairs.All(Function(p) Value(row, p(0)) IsNot Nothing AndAlso AreEqual(Value(row, p(0)), Value(t, p(1))))).ToList()
        End Function

        Private Shared Function Value(row As Dictionary(Of String, Object), name As String) As Object
            Dim result As Object = Nothing
            row.TryGetValue(name, result)
            Return result
        End Function

        ' ---- $filter / $orderby evaluation over the semantic tree of ODataUriParser ----

        Private Shared Function Eval(node As QueryNode, row As Dictionary(Of String, Object)) As Object
            If TypeOf node Is ConstantNode Then Return DirectCast(node, ConstantNode).Value
            If TypeOf node Is ConvertNode Then Return Eval(DirectCast(node, ConvertNode).Source, row)
            If TypeOf node Is SingleValuePropertyAccessNode Then Return Value(row, DirectCast(node, SingleValuePropertyAccessNode).Property.Name)
            If TypeOf node Is BinaryOperatorNode Then
                Dim binary = DirectCast(node, BinaryOperatorNode)
                Dim left = Eval(binary.Left, row)
                Select Case binary.OperatorKind
                    Case BinaryOperatorKind.And : Return IsTrue(left) AndAlso IsTrue(Eval(binary.Right, row))
                    Case BinaryOperatorKind.Or : Return IsTrue(left) OrElse IsTrue(Eval(binary.Right, row))
                End Select
                Dim right = Eval(binary.Right, row)
                Select Case binary.OperatorKind
                    Case BinaryOperatorKind.Equal : Return AreEqual(left, right)
                    Case BinaryOperatorKind.LessThanOrEqual : Return If(left Is Nothing OrElse right Is Nothing, Nothing, CObj(ValueComparer.Instance.Compare(left, right) <= 0))
                End Select
                ' Comparisons other than eq and le (ne, lt, gt, ge) and arithmetic operators get
                ' 400 in this stub, though OData v4 defines them.
                Throw New NotSupportedException("Operator " & binary.OperatorKind.ToString() & " is not supported.")
            End If
            If TypeOf node Is SingleValueFunctionCallNode Then
                Dim fn = DirectCast(node, SingleValueFunctionCallNode)
                ' Only contains is evaluated; other OData v4 functions such as startswith or year
                ' get 400 in this stub.
                If fn.Name <> "contains" Then Throw New NotSupportedException("Function " & fn.Name & " is not supported.")
                Dim args = fn.Parameters.Select(Function(p) Eval(p, row)).ToArray()
                If args.Any(Function(a) a Is Nothing) Then Return Nothing
                Return CStr(args(0)).Contains(CStr(args(1)))
            End If
            Throw New NotSupportedException(node.GetType().Name & " is not supported in $filter or $orderby.")
        End Function

        Private Shared Function IsTrue(value As Object) As Boolean
            Return value IsNot Nothing AndAlso CBool(value)
        End Function

        Private Shared Function AreEqual(left As Object, right As Object) As Boolean
            If left Is Nothing OrElse right Is Nothing Then Return left Is Nothing AndAlso right Is Nothing
            Return ValueComparer.Instance.Compare(left, right) = 0
        End Function

        ''' <summary>Orders values as OData compares them: numbers by value, strings ordinally, nulls first.</summary>
        Private Class ValueComparer
            Implements IComparer(Of Object)
            Public Shared ReadOnly Instance As New ValueComparer()

            Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
                If x Is Nothing OrElse y Is Nothing Then Return If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
                If IsNumber(x) AndAlso IsNumber(y) Then Return Decimal.Compare(Convert.ToDecimal(x), Convert.ToDecimal(y))
                Return String.CompareOrdinal(CStr(x), CStr(y))
            End Function

            Private Shared Function IsNumber(value As Object) As Boolean
                Dim code = Type.GetTypeCode(value.GetType())
                Return code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal
            End Function
        End Class

        ''' <summary>The response is buffered, then copied to the HttpListener response with its headers.</summary>
        Private Class ResponseMessage
            Implements IODataResponseMessage
            Private ReadOnly _headers As New Dictionary(Of String, String)
            Private ReadOnly _body As New MemoryStream()
            Public Property StatusCode As Integer = 200 Implements IODataResponseMessage.StatusCode

            Public ReadOnly Property Headers As IEnumerable(Of KeyValuePair(Of String, String)) Implements IODataResponseMessage.Headers
                Get
                    Return _headers
                End Get
            End Property

            Public Function GetHeader(headerName As String) As String Implements IODataResponseMessage.GetHeader
                Dim result As String = Nothing
                _headers.TryGetValue(headerName, result)
                Return result
            End Function

            Public Sub SetHeader(headerName As String, headerValue As String) Implements IODataResponseMessage.SetHeader
                _headers(headerName) = headerValue
            End Sub

            Public Function GetStream() As Stream Implements IODataResponseMessage.GetStream
                Return _body
            End Function

            Public Sub CopyTo(target As HttpListenerResponse)
                Program.Send(target, StatusCode, _headers, _body)
            End Sub
        End Class
    End Class

    ''' <summary>Water quality AWIC (rivers and lakes), as read by 003 and 004's WaterQualityAwicDataset.</summary>
    Public Class WaterQualityV4Service
        Inherits ODataV4Service
        Public Sub New()
            MyBase.New("/waterquality", "waterquality")
        End Sub
    End Class

    ''' <summary>Species at risk populations, as read by 003's SpeciesAtRiskPopulationDataset.</summary>
    Public Class SpeciesAtRiskV4Service
        Inherits ODataV4Service
        Public Sub New()
            MyBase.New("/speciesatrisk", "speciesatrisk")
        End Sub
    End Class

    ''' <summary>Water allocations (annual diversions per approval), as read by 003's WaterAllocationsDataset.</summary>
    Public Class WaterAllocationsV4Service
        Inherits ODataV4Service
        Public Sub New()
            MyBase.New("/waterallocations", "waterallocations")
        End Sub
    End Class
End Namespace
