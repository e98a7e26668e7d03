' Part of the OData v1-3 stand-in engine: reads a service's model.txt and JSON rows into an EDM model.
Imports System.Globalization
Imports System.IO
Imports Microsoft.Data.Edm
Imports Microsoft.Data.Edm.Library

''' <summary>
''' Stand-in part: the model of one OData v1-3 service, read from stubs/data/&lt;service&gt;/model.txt,
''' built as an EdmLib (Microsoft.Data.Edm 5.6.4) model, plus the rows of its entity sets.
''' model.txt, one item a line ("#" starts a comment):
'''   namespace OilSandsModel.Models      (the wire type names are namespace.EntityName)
'''   define NAME ... end / @NAME          (a block of property lines, and its use inside an entity)
'''   container OilSands_Entities
'''   version 3                           (highest DataServiceVersion the service answers with)
'''   entity Project Projects ProjectId   (type, entity set or "-", key properties joined by ",")
'''     Name String                       (property: String, Int32, Int16, Decimal, Double, Boolean or DateTime;
'''                                        "?" marks nullable; String is always nullable)
'''     nav Phases Phase* ProjectId=ProjectId      ("*" = collection; each local=remote pair must match;
'''     nav AERLinks ProjectDataLink* ProjectId=ProjectId LinkType='AER'   remote='text' tests the target;
'''     nav Operators Operator* OperatorIds=OperatorId                     a list value on either side matches any of its items)
''' Rows come from &lt;EntitySet&gt;.json (an array of objects). Fields that are not model properties are
''' kept for navigation joins and never written.
''' </summary>
Public Class V3Model
    Public Namespace_ As String
    Public ContainerName As String
    Public MaxVersion As Integer = 2
    Public ReadOnly Types As New Dictionary(Of String, V3EntityType)
    Public ReadOnly Sets As New Dictionary(Of String, V3EntityType)
    Public Edm As EdmModel
    Public Container As EdmEntityContainer

    Public Shared Function Load(folder As String) As V3Model
        Dim m As New V3Model()
        Dim current As V3EntityType = Nothing
        Dim navLines As New List(Of Tuple(Of V3EntityType, String()))
        Dim lines As New List(Of String), defines As New Dictionary(Of String, List(Of String)), defining As List(Of String) = Nothing
        For Each raw In File.ReadAllLines(Path.Combine(folder, "model.txt"))
            Dim line = raw.Split("#"c)(0).Trim()
            If line.StartsWith("define ") Then
                defining = New List(Of String)
                defines(line.Substring(7).Trim()) = defining
            ElseIf line = "end" Then
                defining = Nothing
            ElseIf line.StartsWith("@") Then
                lines.AddRange(defines(line.Substring(1)))
            ElseIf line <> "" Then
                If defining IsNot Nothing Then defining.Add(line) Else lines.Add(line)
            End If
        Next
        For Each line In lines
            Dim w = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Select Case w(0)
                Case "namespace" : m.Namespace_ = w(1)
                Case "container" : m.ContainerName = w(1)
                Case "version" : m.MaxVersion = Integer.Parse(w(1))
                Case "entity"
                    current = New V3EntityType With {.Name = w(1), .SetName = If(w(2) = "-", Nothing, w(2)), .Keys = w(3).Split(","c).ToList()}
                    m.Types(current.Name) = current
                    If current.SetName IsNot Nothing Then m.Sets(current.SetName) = current
                Case "nav" : navLines.Add(Tuple.Create(current, w))
                Case Else
                    Dim nullable = w(1).EndsWith("?") OrElse w(1) = "String"
                    Dim kind = CType([Enum].Parse(GetType(EdmPrimitiveTypeKind), w(1).TrimEnd("?"c)), EdmPrimitiveTypeKind)
                    current.Properties.Add(New V3Property With {.Name = w(0), .Kind = kind, .Nullable = nullable})
            End Select
        Next

        m.Edm = New EdmModel()
        m.Container = New EdmEntityContainer(m.Namespace_, m.ContainerName)
        m.Edm.AddElement(m.Container)
        For Each t In m.Types.Values
            t.Edm = New EdmEntityType(m.Namespace_, t.Name)
            For Each p In t.Properties
                Dim ep = t.Edm.AddStructuralProperty(p.Name, p.Kind, p.Nullable)
                If t.Keys.Contains(p.Name) Then t.Edm.AddKeys(ep)
            Next
            m.Edm.AddElement(t.Edm)
            If t.SetName IsNot Nothing Then t.EdmSet = m.Container.AddEntitySet(t.SetName, t.Edm)
        Next
        For Each nl In navLines
            Dim owner = nl.Item1, w = nl.Item2
            Dim nav As New V3Navigation With {.Name = w(1), .Many = w(2).EndsWith("*"), .Target = m.Types(w(2).TrimEnd("*"c))}
            For Each cond As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(String.Join(" ", w.Skip(3)), "(\w+)=(?:'([^']*)'|(\w+))")
                If cond.Groups(2).Success Then
                    nav.Conditions.Add(Tuple.Create(CStr(Nothing), cond.Groups(1).Value, CObj(cond.Groups(2).Value)))
                Else
                    nav.Conditions.Add(Tuple.Create(cond.Groups(1).Value, cond.Groups(3).Value, CObj(Nothing)))
                End If
            Next
            nav.Edm = owner.Edm.AddUnidirectionalNavigation(New EdmNavigationPropertyInfo With {
                .Name = nav.Name, .Target = nav.Target.Edm, .TargetMultiplicity = If(nav.Many, EdmMultiplicity.Many, EdmMultiplicity.ZeroOrOne)})
            If owner.EdmSet IsNot Nothing AndAlso nav.Target.EdmSet IsNot Nothing Then owner.EdmSet.AddNavigationTarget(nav.Edm, nav.Target.EdmSet)
            owner.Navigations(nav.Name) = nav
        Next

        Dim serializer As New Web.Script.Serialization.JavaScriptSerializer With {.MaxJsonLength = Integer.MaxValue}
        For Each t In m.Sets.Values
            Dim file = Path.Combine(folder, t.SetName & ".json")
            If Not IO.File.Exists(file) Then Continue For
            For Each row As Dictionary(Of String, Object) In CType(serializer.DeserializeObject(IO.File.ReadAllText(file)), Object())
                t.Add(row)
            Next
        Next
        Return m
    End Function
End Class

Public Class V3Property
    Public Name As String
    Public Kind As EdmPrimitiveTypeKind
    Public Nullable As Boolean

    ''' <summary>Converts a value read from JSON (or computed) to the CLR type ODataLib writes for this property.</summary>
    Public Function Convert(v As Object) As Object
        Dim inv = CultureInfo.InvariantCulture
        If v Is Nothing Then
            If Nullable Then Return Nothing
            v = If(Kind = EdmPrimitiveTypeKind.Boolean, CObj(False), If(Kind = EdmPrimitiveTypeKind.DateTime, CObj(New DateTime(1900, 1, 1)), 0))
        End If
        Select Case Kind
            Case EdmPrimitiveTypeKind.String : Return System.Convert.ToString(v, inv)
            Case EdmPrimitiveTypeKind.Int32 : Return System.Convert.ToInt32(v, inv)
            Case EdmPrimitiveTypeKind.Int16 : Return System.Convert.ToInt16(v, inv)
            Case EdmPrimitiveTypeKind.Decimal : Return System.Convert.ToDecimal(v, inv)
            Case EdmPrimitiveTypeKind.Double : Return System.Convert.ToDouble(v, inv)
            Case EdmPrimitiveTypeKind.Boolean : Return System.Convert.ToBoolean(v, inv)
        End Select
        Return If(TypeOf v Is DateTime, v, DateTime.Parse(CStr(v), inv))
    End Function
End Class

Public Class V3Navigation
    Public Name As String
    Public Many As Boolean
    Public Target As V3EntityType
    ''' <summary>(local field or Nothing, target field, literal the target field must equal)</summary>
    Public ReadOnly Conditions As New List(Of Tuple(Of String, String, Object))
    Public Edm As IEdmNavigationProperty

    Public Function Resolve(source As V3Entity) As List(Of V3Entity)
        Return Target.Rows.Where(Function(t) Conditions.All(Function(c) Matches(source, t, c))).ToList()
    End Function

    Private Shared Function Matches(source As V3Entity, target As V3Entity, c As Tuple(Of String, String, Object)) As Boolean
        Dim remote = target.GetField(c.Item2)
        If c.Item1 Is Nothing Then Return V3Expression.CompareValues(remote, c.Item3) = 0 AndAlso remote IsNot Nothing
        Dim local = source.GetField(c.Item1)
        If local Is Nothing OrElse remote Is Nothing Then Return False
        Return Items(local).Any(Function(a) Items(remote).Any(Function(b) V3Expression.CompareValues(a, b) = 0))
    End Function

    ''' <summary>A list field (for example "ProjectIds": [1, 2]) as its items, a plain value as itself.</summary>
    Private Shared Function Items(v As Object) As IEnumerable(Of Object)
        If TypeOf v Is IEnumerable AndAlso Not TypeOf v Is String Then Return CType(v, IEnumerable).Cast(Of Object)()
        Return {v}
    End Function
End Class

Public Class V3EntityType
    Public Name As String
    Public SetName As String
    Public Keys As List(Of String)
    Public ReadOnly Properties As New List(Of V3Property)
    Public ReadOnly Navigations As New Dictionary(Of String, V3Navigation)
    Public ReadOnly Rows As New List(Of V3Entity)
    Public Edm As EdmEntityType
    Public EdmSet As EdmEntitySet

    ''' <summary>Adds one row; model properties are converted to their types, other fields kept as they are.</summary>
    Public Function Add(values As IDictionary(Of String, Object)) As V3Entity
        Dim e As New V3Entity With {.Type = Me}
        For Each kv In values
            e.Values(kv.Key) = kv.Value
        Next
        For Each p In Properties
            e.Values(p.Name) = p.Convert(If(values.ContainsKey(p.Name), values(p.Name), Nothing))
        Next
        Rows.Add(e)
        Return e
    End Function

    Public Function FindProperty(name As String) As V3Property
        Return Properties.FirstOrDefault(Function(p) p.Name = name)
    End Function
End Class

Public Class V3Entity
    Public Type As V3EntityType
    Public ReadOnly Values As New Dictionary(Of String, Object)

    ''' <summary>A stored field (model property or join field), Nothing when absent.</summary>
    Public Function GetField(name As String) As Object
        Dim v As Object = Nothing
        Values.TryGetValue(name, v)
        Return v
    End Function

    ''' <summary>A property value, or a navigation: the related row (or Nothing) or the list of related rows.</summary>
    Public Function GetMember(name As String) As Object
        Dim nav As V3Navigation = Nothing
        If Type.Navigations.TryGetValue(name, nav) Then
            Dim related = nav.Resolve(Me)
            Return If(nav.Many, CObj(related), related.FirstOrDefault())
        End If
        If Type.FindProperty(name) Is Nothing Then Throw New V3HttpException(400, "No property '" & name & "' on type '" & Type.Name & "'.")
        Return GetField(name)
    End Function

    ''' <summary>The key as written in a URL: 5, 'a', or Key1=1,Key2=2.</summary>
    Public Function KeyText() As String
        If Type.Keys.Count = 1 Then Return V3Service.FormatLiteral(GetField(Type.Keys(0)))
        Return String.Join(",", Type.Keys.Select(Function(k) k & "=" & V3Service.FormatLiteral(GetField(k))))
    End Function
End Class

''' <summary>An error answer: status code and message.</summary>
Public Class V3HttpException
    Inherits Exception
    Public ReadOnly Status As Integer
    Public Sub New(status As Integer, message As String)
        MyBase.New(message)
        Me.Status = status
    End Sub
End Class
