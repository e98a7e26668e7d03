' Part of the OData v1-3 stand-in engine: parses and evaluates $filter, $orderby and literals.
Imports System.Globalization

''' <summary>
''' Stand-in part: the OData v1-3 URL expression language as the clients send it ($filter, $orderby,
''' key and service-operation literals) parsed into a small tree and evaluated against V3Entity rows:
''' or, and, eq ne gt ge lt le, parentheses, member paths (navigation/property), any(x: …), the
''' functions substringof and cast, and the literals 'text', 5, -5, 0.5M, datetime'…', true, false, null.
''' </summary>
Public Class V3Expression
    Public Kind As String          ' "lit", "member", "bin", "call", "any"
    Public Value As Object         ' literal value, or operator / function name
    Public Path As String()        ' member path segments, or the collection path of any
    Public Variable As String      ' lambda variable of any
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
            While p < Text.Length AndAlso (Char.IsLetterOrDigit(Text(p)) OrElse Text(p) = "_"c OrElse Text(p) = "/"c)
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
            Dim left = ParsePrimary()
            Dim w = PeekWord()
            ' Only the six comparison operators are parsed. OData's arithmetic operators (add,
            ' sub, mul, div, mod) and not are not supported in this stub; such a word is left over
            ' as unparsed text, and Parse then throws.
            If {"eq", "ne", "gt", "ge", "lt", "le"}.Contains(w) Then
                Pos += w.Length
                left = Bin(w, left, ParsePrimary())
            End If
            Return left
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
            ' Of OData V3's typed literals, only datetime'…' is read here. guid'…', time'…',
            ' datetimeoffset'…' and binary'…' are taken as member names, and the quoted part that
            ' follows makes the parse fail.
            If word = "datetime" AndAlso Pos < Text.Length AndAlso Text(Pos) = "'"c Then Return Lit(DateTime.Parse(ReadQuoted(), Inv, DateTimeStyles.RoundtripKind))
            Select Case word
                Case "true" : Return Lit(True)
                Case "false" : Return Lit(False)
                Case "null" : Return Lit(Nothing)
            End Select
            Dim segments = word.Split("/"c)
            Dim last = segments(segments.Length - 1)
            If TryChar("("c) Then
                ' Only the any lambda is recognized. OData V3 also defines all, but here
                ' Phases/all(x: …) is parsed as a function call and throws at the colon.
                If segments.Length > 1 AndAlso last = "any" Then
                    Dim lambda As New V3Expression With {.Kind = last, .Path = segments.Take(segments.Length - 1).ToArray()}
                    lambda.Variable = PeekWord()
                    Pos += lambda.Variable.Length
                    Expect(":"c)
                    lambda.Args.Add(ParseOr())
                    Expect(")"c)
                    Return lambda
                End If
                Dim fn As New V3Expression With {.Kind = "call", .Value = word}
                Do
                    fn.Args.Add(ParseOr())
                Loop While TryChar(","c)
                Expect(")"c)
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

        ''' <summary>An Int32 (5, -5) or, with the suffix M, a Decimal (0M, 0.5M).</summary>
        Function ReadNumber() As Object
            Dim start = Pos
            If Text(Pos) = "-"c Then Pos += 1
            While Pos < Text.Length AndAlso (Char.IsDigit(Text(Pos)) OrElse Text(Pos) = "."c)
                Pos += 1
            End While
            Dim s = Text.Substring(start, Pos - start)
            If Pos < Text.Length AndAlso Text(Pos) = "M"c Then
                Pos += 1
                Return Decimal.Parse(s, NumberStyles.Float, Inv)
            End If
            ' Without the M suffix a number must fit Int32. The L, d and f suffixes and exponents
            ' of OData V3 are not read, and a fraction such as 0.5 without M makes Integer.Parse
            ' throw.
            Return Integer.Parse(s, NumberStyles.Integer, Inv)
        End Function

        Shared Function Bin(op As String, l As V3Expression, r As V3Expression) As V3Expression
            Return New V3Expression With {.Kind = "bin", .Value = op, .Args = New List(Of V3Expression) From {l, r}}
        End Function

        Shared Function Lit(v As Object) As V3Expression
            Return New V3Expression With {.Kind = "lit", .Value = v}
        End Function
    End Class

    ''' <summary>Parses a whole boolean or value expression ($filter, one $orderby key).</summary>
    Public Shared Function Parse(text As String) As V3Expression
        Dim p As New Parser With {.Text = text}
        Dim e = p.ParseOr()
        p.SkipWs()
        If p.Pos < text.Length Then Throw New FormatException("unexpected text at " & p.Pos & " in " & text)
        Return e
    End Function

    ''' <summary>Parses one literal (a key value or a service-operation parameter): 5, -5, 'a', datetime'…'.</summary>
    Public Shared Function ParseLiteral(text As String) As Object
        Dim e = Parse(text)
        If e.Kind <> "lit" Then Throw New FormatException("literal expected: " & text)
        Return e.Value
    End Function

    ''' <summary>The comma-separated items of $orderby, $expand or $select.</summary>
    Public Shared Function SplitList(text As String) As List(Of String)
        Return text.Split(","c).Select(Function(part) part.Trim()).ToList()
    End Function
#End Region

#Region "Evaluation"
    ''' <summary>Evaluates against the row it; vars holds the lambda variables of any.</summary>
    Public Function Evaluate(it As V3Entity, Optional vars As Dictionary(Of String, V3Entity) = Nothing) As Object
        Select Case Kind
            Case "lit"
                Return Value
            Case "member"
                Return Resolve(it, vars, Path)
            Case "any"
                Dim items = TryCast(Resolve(it, vars, Path), IEnumerable(Of V3Entity))
                If items Is Nothing Then Return False
                Return items.Any(Function(x As V3Entity)
                                     Dim inner = If(vars Is Nothing, New Dictionary(Of String, V3Entity), New Dictionary(Of String, V3Entity)(vars))
                                     inner(Variable) = x
                                     Return True.Equals(Args(0).Evaluate(it, inner))
                                 End Function)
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
        Return TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Decimal OrElse TypeOf v Is Double
    End Function

    ''' <summary>Orders two values as the service does: numbers by value, strings ordinally, null first.</summary>
    Public Shared Function CompareValues(a As Object, b As Object) As Integer
        If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, If(b Is Nothing, 0, -1), 1)
        If IsNumber(a) AndAlso IsNumber(b) Then Return CDec(a).CompareTo(CDec(b))
        If TypeOf a Is String OrElse TypeOf b Is String Then Return String.CompareOrdinal(a.ToString(), b.ToString())
        Return CType(a, IComparable).CompareTo(b)
    End Function

    Private Shared Function Binary(op As String, l As Object, r As Object) As Object
        Select Case op
            Case "eq" : Return (l Is Nothing AndAlso r Is Nothing) OrElse (l IsNot Nothing AndAlso r IsNot Nothing AndAlso CompareValues(l, r) = 0)
            Case "ne" : Return Not CBool(Binary("eq", l, r))
        End Select
        If l Is Nothing OrElse r Is Nothing Then Return False
        Select Case op
            Case "gt" : Return CompareValues(l, r) > 0
            Case "ge" : Return CompareValues(l, r) >= 0
            Case "lt" : Return CompareValues(l, r) < 0
        End Select
        Return CompareValues(l, r) <= 0
    End Function

    ''' <summary>
    ''' substringof('text', Property), and cast(value, 'Edm.Boolean' or 'Edm.Int32') as the WCF DS
    ''' client wraps nullable comparisons and Int16 members: the value itself, since values compare by value.
    ''' </summary>
    Private Shared Function CallFunction(name As String, a As List(Of Object)) As Object
        ' A null argument makes the whole call null, and the comparison around it then gives
        ' false.
        If a.Any(Function(v) v Is Nothing) Then Return Nothing
        ' Only substringof and cast are recognized. Other OData V3 functions, such as startswith,
        ' endswith, tolower or year, throw "unknown function" in this stub.
        Select Case name
            Case "cast" : Return a(0)
            Case "substringof" : Return CStr(a(1)).Contains(CStr(a(0)))
        End Select
        Throw New FormatException("unknown function " & name)
    End Function
#End Region

End Class
