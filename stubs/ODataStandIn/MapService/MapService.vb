' Stand-in for the ArcGIS map service (/mapservice): answers layer queries from stubs/data/mapservice.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

''' <summary>
''' Stand-in for the ArcGIS map service (/mapservice, MapServer REST, JSON only): the layers, their
''' fields and feature attributes come from stubs/data/mapservice/layers.json. Answers only the layer
''' query 004's MapServiceData sends, GET /mapservice/&lt;layerId&gt;/query?text=…&amp;outFields=…&amp;f=json:
''' text matches the layer's display field as ArcGIS does (displayField LIKE '%text%', with % and _
''' as wildcards), outFields (comma-separated) picks the attributes and fields returned, no geometry
''' is returned. The answer has the ArcGIS shape {"displayFieldName","fields":[{name,type,alias}],
''' "features":[{"attributes":{…}}]}; an unknown layer gives 404.
''' </summary>
Public Class MapService
    Implements IStandInService

    Private ReadOnly Json As New JavaScriptSerializer()
    Private ReadOnly Layers As Dictionary(Of String, Dictionary(Of String, Object))

    Public Sub New()
        Dim data = CType(Json.DeserializeObject(File.ReadAllText(Path.Combine(Program.DataRoot, "mapservice", "layers.json"))), Dictionary(Of String, Object))
        Layers = CType(data("layers"), Object()).Cast(Of Dictionary(Of String, Object)).ToDictionary(Function(l) CStr(l("id")))
    End Sub

    Public ReadOnly Property PathPrefix As String Implements IStandInService.PathPrefix
        Get
            Return "/mapservice"
        End Get
    End Property

    Public Sub Handle(context As HttpListenerContext, relativePath As String) Implements IStandInService.Handle
        Dim parts = relativePath.Trim("/"c).Split("/"c)
        Dim layer As Dictionary(Of String, Object) = Nothing
        If parts.Length <> 2 OrElse Not parts(1).Equals("query", StringComparison.OrdinalIgnoreCase) OrElse Not Layers.TryGetValue(parts(0), layer) Then
            context.Response.StatusCode = 404
            Return
        End If
        Dim q = context.Request.QueryString
        Write(context, Query(layer, q("text"), q("outFields")))
    End Sub

    ''' <summary>The features of the layer whose display field matches text, with the out fields only.</summary>
    Private Function Query(layer As Dictionary(Of String, Object), text As String, outFields As String) As Dictionary(Of String, Object)
        Dim displayField = CStr(layer("displayField"))
        Dim fields = CType(layer("fields"), Object()).Cast(Of Dictionary(Of String, Object)).ToList()
        Dim wanted = outFields.Split(","c).Select(Function(f) f.Trim()).ToList()
        fields = fields.Where(Function(f) wanted.Any(Function(w) w.Equals(CStr(f("name")), StringComparison.OrdinalIgnoreCase))).ToList()

        Dim features As New List(Of Object)
        For Each feature As Dictionary(Of String, Object) In CType(layer("features"), Object())
            Dim attributes = CType(feature("attributes"), Dictionary(Of String, Object))
            If Not Matches(attributes(displayField), text) Then Continue For
            features.Add(New Dictionary(Of String, Object) From {
                {"attributes", fields.ToDictionary(Function(f) CStr(f("name")), Function(f) attributes(CStr(f("name"))))}})
        Next
        Return New Dictionary(Of String, Object) From {{"displayFieldName", displayField}, {"fields", fields}, {"features", features}}
    End Function

    ''' <summary>ArcGIS's text parameter: value LIKE '%text%', where % is any run and _ any one character.</summary>
    Private Shared Function Matches(value As Object, text As String) As Boolean
        Dim pattern = Regex.Escape(text).Replace("%", ".*").Replace("_", ".")
        Return Regex.IsMatch(CStr(value), pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function

    Private Sub Write(context As HttpListenerContext, body As Object)
        Dim bytes = Encoding.UTF8.GetBytes(Json.Serialize(body))
        context.Response.ContentType = "application/json; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Class
