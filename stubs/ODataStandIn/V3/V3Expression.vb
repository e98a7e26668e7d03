' Part of the OData v1-3 stand-in engine: parses and evaluates $filter, $orderby and literals.
Imports System.Globalization
Imports System.Xml

''' <summary>
''' Stand-in part: the OData v1-3 URL expression language ($filter, $orderby, key and
''' service-operation literals) parsed into a small tree and evaluated against V3Entity rows.
''' </summary>
Public Class V3Expression
    Public Kind As String          ' "lit", "member", "bin", "not", "neg", "call", "any", "all"
    Public Value As Object         ' literal value, or operator / function name
    Public Path As String()        ' member path segments, or the collection path of any/all
    Public Variable As String      ' lambda variable of any/all
    Public Args As New List(Of V3Expression)

    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

#Region "Parsing"
    Private Class Parser
        Public Text As String
        Public Pos As Integer

        Sub SkipWs()
            While Pos < Text.Length AndAlso Char.IsWhiteSpace(Text(Pos))
                Pos += 1
            End While
        End Sub

        Function PeekWord() As String
            SkipWs()
            Dim p = Pos
            While p < Text.Length AndAlso (Char.IsLetterOrDigit(Text(p)) OrElse Text(p) = "_"c OrElse Text(p) = "/"c OrElse Text(p) = "."c OrElse Text(p) = "$"c)
                p += 1
            End While
            Return Text.Substring(Pos, p - Pos)
        End Function

        Function TryWord(word As String) As Boolean
            If PeekWord() = word Then
                Pos += word.Length
                Return True
            End If
            Return False
        End Function

        Function TryChar(c As Char) As Boolean
            SkipWs()
            If Pos < Text.Length AndAlso Text(Pos) = c Then
                Pos += 1
                Return True
            End If
            Return False
        End Function

        Sub Expect(c As Char)
            If Not TryChar(c) Then Throw New FormatException("'" & c & "' expected at " & Pos & " in " & Text)
        End Sub

        Function ParseOr() As V3Expression
            Dim left = ParseAnd()
            While TryWord("or")
                left = Bin("or", left, ParseAnd())
            End While
            Return left
        End Function

        Function ParseAnd() As V3Expression
            Dim left = ParseCompare()
            While TryWord("and")
                left = Bin("and", left, ParseCompare())
            End While
            Return left
        End Function

        Function ParseCompare() As V3Expression
            Dim left = ParseAdd()
            Do
                Dim w = PeekWord()
                If {"eq", "ne", "gt", "ge", "lt", "le"}.Contains(w) Then
                    Pos += w.Length
                    left = Bin(w, left, ParseAdd())
                Else
                    Return left
                End If
            Loop
        End Function

        Function ParseAdd() As V3Expression
            Dim left = ParseMul()
            Do
                Dim w = PeekWord()
                If w = "add" OrElse w = "sub" Then
                    Pos += w.Length
                    left = Bin(w, left, ParseMul())
                Else
                    Return left
                End If
            Loop
        End Function

        Function ParseMul() As V3Expression
            Dim left = ParseUnary()
            Do
                Dim w = PeekWord()
                If w = "mul" OrElse w = "div" OrElse w = "mod" Then
                    Pos += w.Length
                    left = Bin(w, left, ParseUnary())
                Else
                    Return left
                End If
            Loop
        End Function

        Function ParseUnary() As V3Expression
            If TryWord("not") Then Return New V3Expression With {.Kind = "not", .Args = New List(Of V3Expression) From {ParseUnary()}}
            SkipWs()
            If Pos < Text.Length AndAlso Text(Pos) = "-"c AndAlso Not (Pos + 1 < Text.Length AndAlso Char.IsDigit(Text(Pos + 1))) Then
                Pos += 1
                Return New V3Expression With {.Kind = "neg", .Args = New List(Of V3Expression) From {ParseUnary()}}
            End If
            Return ParsePrimary()
        End Function

        Function ParsePrimary() As V3Expression
            SkipWs()
            If Pos >= Text.Length Then Throw New FormatException("unexpected end of " & Text)
            Dim c = Text(Pos)
            If c = "("c Then
                Pos += 1
                Dim inner = ParseOr()
                Expect(")"c)
                Return inner
            End If
            If c = "'"c Then Return Lit(ReadQuoted())
            If Char.IsDigit(c) OrElse c = "-"c Then Return Lit(ReadNumber())
            Dim word = PeekWord()
            If word = "" Then Throw New FormatException("unexpected '" & c & "' at " & Pos & " in " & Text)
            Pos += word.Length
            If Pos < Text.Length AndAlso Text(Pos) = "'"c Then Return Lit(TypedLiteral(word, ReadQuoted()))
            Select Case word
                Case "true" : Return Lit(True)
                Case "false" : Return Lit(False)
                Case "null" : Return Lit(Nothing)
            End Select
            Dim segments = word.Split("/"c)
            Dim last = segments(segments.Length - 1)
            If TryChar("("c) Then
                If segments.Length > 1 AndAlso (last = "any" OrElse last = "all") Then
                    Dim lambda As New V3Expression With {.Kind = last, .Path = segments.Take(segments.Length - 1).ToArray()}
                    If Not TryChar(")"c) Then
                        lambda.Variable = PeekWord()
                        Pos += lambda.Variable.Length
                        Expect(":"c)
                        lambda.Args.Add(ParseOr())
                        Expect(")"c)
                    End If
                    Return lambda
                End If
                Dim fn As New V3Expression With {.Kind = "call", .Value = word.ToLowerInvariant()}
                If Not TryChar(")"c) Then
                    Do
                        fn.Args.Add(ParseOr())
                    Loop While TryChar(","c)
                    Expect(")"c)
                End If
                Return fn
            End If
            Return New V3Expression With {.Kind = "member", .Path = segments}
        End Function

        Function ReadQuoted() As String
            Pos += 1
            Dim sb As New Text.StringBuilder()
            While True
                If Pos >= Text.Length Then Throw New FormatException("unterminated string in " & Text)
                If Text(Pos) = "'"c Then
                    If Pos + 1 < Text.Length AndAlso Text(Pos + 1) = "'"c Then
                        sb.Append("'"c)
                        Pos += 2
                        Continue While
                    End If
                    Pos += 1
                    Return sb.ToString()
                End If
                sb.Append(Text(Pos))
                Pos += 1
            End While
            Return Nothing
        End Function

        Function ReadNumber() As Object
            Dim start = Pos
            If Text(Pos) = "-"c Then Pos += 1
            While Pos < Text.Length AndAlso (Char.IsDigit(Text(Pos)) OrElse ".eE".Contains(Text(Pos)) OrElse (Text(Pos) = "-"c AndAlso "eE".Contains(Text(Pos - 1))))
                Pos += 1
            End While
            Dim s = Text.Substring(start, Pos - start)
            Dim suffix = If(Pos < Text.Length AndAlso "LlMmDdFf".Contains(Text(Pos)), Char.ToUpperInvariant(Text(Pos)), " "c)
            If suffix <> " "c Then Pos += 1
            Select Case suffix
                Case "L"c : Return Long.Parse(s, Inv)
                Case "M"c : Return Decimal.Parse(s, NumberStyles.Float, Inv)
                Case "D"c : Return Double.Parse(s, Inv)
                Case "F"c : Return Single.Parse(s, Inv)
            End Select
            If s.IndexOfAny(".eE".ToCharArray()) >= 0 Then Return Decimal.Parse(s, NumberStyles.Float, Inv)
            Dim i As Integer
            If Integer.TryParse(s, NumberStyles.Integer, Inv, i) Then Return i
            Return Long.Parse(s, Inv)
        End Function

        Shared Function Bin(op As String, l As V3Expression, r As V3Expression) As V3Expression
            Return New V3Expression With {.Kind = "bin", .Value = op, .Args = New List(Of V3Expression) From {l, r}}
        End Function

        Shared Function Lit(v As Object) As V3Expression
            Return New V3Expression With {.Kind = "lit", .Value = v}
        End Function
    End Class

    Private Shared Function TypedLiteral(prefix As String, text As String) As Object
        Select Case prefix.ToLowerInvariant()
            Case "datetime" : Return DateTime.Parse(text, Inv, DateTimeStyles.RoundtripKind)
            Case "datetimeoffset" : Return DateTimeOffset.Parse(text, Inv)
            Case "guid" : Return Guid.Parse(text)
            Case "time" : Return XmlConvert.ToTimeSpan(text)
            Case "x", "binary" : Return Enumerable.Range(0, text.Length \ 2).Select(Function(i) Convert.ToByte(text.Substring(i * 2, 2), 16)).ToArray()
        End Select
        Throw New FormatException("unknown literal type " & prefix)
    End Function

    ''' <summary>Parses a whole boolean or value expression ($filter, one $orderby key).</summary>
    Public Shared Function Parse(text As String) As V3Expression
        Dim p As New Parser With {.Text = text}
        Dim e = p.ParseOr()
        p.SkipWs()
        If p.Pos < text.Length Then Throw New FormatException("unexpected text at " & p.Pos & " in " & text)
        Return e
    End Function

    ''' <summary>Parses one literal (a key value or a service-operation parameter): 5, 5L, 'a', datetime'…', guid'…'.</summary>
    Public Shared Function ParseLiteral(text As String) As Object
        Dim e = Parse(text)
        If e.Kind = "neg" AndAlso e.Args(0).Kind = "lit" Then Return Negate(e.Args(0).Value)
        If e.Kind <> "lit" Then Throw New FormatException("literal expected: " & text)
        Return e.Value
    End Function

    ''' <summary>Splits at commas that are outside quotes and parentheses ($orderby, $expand, $select, composite keys).</summary>
    Public Shared Function SplitTopLevel(text As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim depth = 0, inQuote = False, start = 0
        For i = 0 To text.Length - 1
            Dim c = text(i)
            If c = "'"c Then inQuote = Not inQuote
            If Not inQuote Then
                If c = "("c Then depth += 1
                If c = ")"c Then depth -= 1
                If c = ","c AndAlso depth = 0 Then
                    parts.Add(text.Substring(start, i - start).Trim())
                    start = i + 1
                End If
            End If
        Next
        If text.Trim() <> "" Then parts.Add(text.Substring(start).Trim())
        Return parts
    End Function
#End Region

#Region "Evaluation"
    ''' <summary>Evaluates against the row it; vars holds the lambda variables of any/all.</summary>
    Public Function Evaluate(it As V3Entity, Optional vars As Dictionary(Of String, V3Entity) = Nothing) As Object
        Select Case Kind
            Case "lit"
                Return Value
            Case "member"
                Return Resolve(it, vars, Path)
            Case "not"
                Dim v = Args(0).Evaluate(it, vars)
                Return If(v Is Nothing, Nothing, CObj(Not CBool(v)))
            Case "neg"
                Return Negate(Args(0).Evaluate(it, vars))
            Case "any", "all"
                Dim items = TryCast(Resolve(it, vars, Path), IEnumerable(Of V3Entity))
                If items Is Nothing Then Return False
                If Args.Count = 0 Then Return items.Any()
                Dim test = Function(x As V3Entity)
                               Dim inner = If(vars Is Nothing, New Dictionary(Of String, V3Entity), New Dictionary(Of String, V3Entity)(vars))
                               inner(Variable) = x
                               Return True.Equals(Args(0).Evaluate(it, inner))
                           End Function
                Return If(Kind = "any", items.Any(test), items.All(test))
            Case "bin"
                Dim op = CStr(Value)
                If op = "and" OrElse op = "or" Then
                    Dim l = True.Equals(Args(0).Evaluate(it, vars))
                    If op = "and" AndAlso Not l Then Return False
                    If op = "or" AndAlso l Then Return True
                    Return True.Equals(Args(1).Evaluate(it, vars))
                End If
                Return Binary(op, Args(0).Evaluate(it, vars), Args(1).Evaluate(it, vars))
            Case "call"
                Return CallFunction(CStr(Value), Args.Select(Function(a) a.Evaluate(it, vars)).ToList())
        End Select
        Throw New FormatException("unknown expression " & Kind)
    End Function

    Private Shared Function Resolve(it As V3Entity, vars As Dictionary(Of String, V3Entity), path As String()) As Object
        Dim current As Object = it
        Dim start = 0
        If vars IsNot Nothing AndAlso vars.ContainsKey(path(0)) Then
            current = vars(path(0))
            start = 1
        End If
        For i = start To path.Length - 1
            Dim e = TryCast(current, V3Entity)
            If e Is Nothing Then Return Nothing
            current = e.GetMember(path(i))
        Next
        Return current
    End Function

    Private Shared Function IsNumber(v As Object) As Boolean
        Return TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is SByte OrElse
               TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single
    End Function

    Private Shared Function Negate(v As Object) As Object
        If v Is Nothing Then Return Nothing
        If TypeOf v Is Integer Then Return -CInt(v)
        If TypeOf v Is Long Then Return -CLng(v)
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return -CDbl(v)
        Return -CDec(v)
    End Function

    ''' <summary>Orders two values as the service does: numbers by value, strings ordinally, null first.</summary>
    Public Shared Function CompareValues(a As Object, b As Object) As Integer
        If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, If(b Is Nothing, 0, -1), 1)
        If IsNumber(a) AndAlso IsNumber(b) Then
            If TypeOf a Is Double OrElse TypeOf b Is Double OrElse TypeOf a Is Single OrElse TypeOf b Is Single Then Return CDbl(a).CompareTo(CDbl(b))
            Return CDec(a).CompareTo(CDec(b))
        End If
        If TypeOf a Is String OrElse TypeOf b Is String Then Return String.CompareOrdinal(a.ToString(), b.ToString())
        If TypeOf a Is DateTimeOffset AndAlso TypeOf b Is DateTime Then b = New DateTimeOffset(CDate(b))
        If TypeOf a Is DateTime AndAlso TypeOf b Is DateTimeOffset Then a = New DateTimeOffset(CDate(a))
        Return CType(a, IComparable).CompareTo(b)
    End Function

    Private Shared Function Binary(op As String, l As Object, r As Object) As Object
        Select Case op
            Case "eq" : Return (l Is Nothing AndAlso r Is Nothing) OrElse (l IsNot Nothing AndAlso r IsNot Nothing AndAlso CompareValues(l, r) = 0)
            Case "ne" : Return Not CBool(Binary("eq", l, r))
        End Select
        If l Is Nothing OrElse r Is Nothing Then Return If(op.Length = 2 AndAlso "gtgeltle".Contains(op), CObj(False), Nothing)
        Select Case op
            Case "gt" : Return CompareValues(l, r) > 0
            Case "ge" : Return CompareValues(l, r) >= 0
            Case "lt" : Return CompareValues(l, r) < 0
            Case "le" : Return CompareValues(l, r) <= 0
        End Select
        Dim useDouble = TypeOf l Is Double OrElse TypeOf r Is Double OrElse TypeOf l Is Single OrElse TypeOf r Is Single
        Dim x As Object = If(useDouble, CObj(CDbl(l)), CDec(l)), y As Object = If(useDouble, CObj(CDbl(r)), CDec(r))
        Select Case op
            Case "add" : Return x + y
            Case "sub" : Return x - y
            Case "mul" : Return x * y
            Case "div" : Return x / y
            Case "mod" : Return x Mod y
        End Select
        Throw New FormatException("unknown operator " & op)
    End Function

    Private Shared Function CallFunction(name As String, a As List(Of Object)) As Object
        If a.Any(Function(v) v Is Nothing) AndAlso name <> "concat" Then Return Nothing
        Select Case name
            Case "cast" : Return CastTo(a(0), CStr(a(a.Count - 1)))
            Case "substringof" : Return CStr(a(1)).Contains(CStr(a(0)))
            Case "startswith" : Return CStr(a(0)).StartsWith(CStr(a(1)), StringComparison.Ordinal)
            Case "endswith" : Return CStr(a(0)).EndsWith(CStr(a(1)), StringComparison.Ordinal)
            Case "tolower" : Return CStr(a(0)).ToLowerInvariant()
            Case "toupper" : Return CStr(a(0)).ToUpperInvariant()
            Case "trim" : Return CStr(a(0)).Trim()
            Case "length" : Return CStr(a(0)).Length
            Case "indexof" : Return CStr(a(0)).IndexOf(CStr(a(1)), StringComparison.Ordinal)
            Case "substring" : Return If(a.Count > 2, CStr(a(0)).Substring(CInt(a(1)), CInt(a(2))), CStr(a(0)).Substring(CInt(a(1))))
            Case "concat" : Return String.Concat(a.Select(Function(v) If(v, "").ToString()))
            Case "replace" : Return CStr(a(0)).Replace(CStr(a(1)), CStr(a(2)))
            Case "year" : Return AsDate(a(0)).Year
            Case "month" : Return AsDate(a(0)).Month
            Case "day" : Return AsDate(a(0)).Day
            Case "hour" : Return AsDate(a(0)).Hour
            Case "minute" : Return AsDate(a(0)).Minute
            Case "second" : Return AsDate(a(0)).Second
            Case "round" : Return If(TypeOf a(0) Is Double, CObj(Math.Round(CDbl(a(0)), MidpointRounding.AwayFromZero)), Math.Round(CDec(a(0)), MidpointRounding.AwayFromZero))
            Case "floor" : Return If(TypeOf a(0) Is Double, CObj(Math.Floor(CDbl(a(0)))), Math.Floor(CDec(a(0))))
            Case "ceiling" : Return If(TypeOf a(0) Is Double, CObj(Math.Ceiling(CDbl(a(0)))), Math.Ceiling(CDec(a(0))))
        End Select
        Throw New FormatException("unknown function " & name)
    End Function

    ''' <summary>cast(value, 'Edm.Type') as the WCF DS client sends it for nullable conversions.</summary>
    Private Shared Function CastTo(v As Object, typeName As String) As Object
        Select Case typeName
            Case "Edm.Boolean" : Return CBool(v)
            Case "Edm.Int32" : Return CInt(v)
            Case "Edm.Int64" : Return CLng(v)
            Case "Edm.Int16" : Return CShort(v)
            Case "Edm.Decimal" : Return CDec(v)
            Case "Edm.Double" : Return CDbl(v)
            Case "Edm.String" : Return CStr(v)
        End Select
        Return v
    End Function

    Private Shared Function AsDate(v As Object) As DateTime
        Return If(TypeOf v Is DateTimeOffset, CType(v, DateTimeOffset).DateTime, CDate(v))
    End Function
#End Region

End Class
