' Stand-in for combit List & Label 19 (combit.ListLabel19): only the formula engine and its one-line formula editor, written from the callers in src/ (no printing).
'
' Names: Variables.Add/AddFromDataRow/Fields.Add store a name with every character outside
'   0-9 A-Z a-z äöüÄÖÜß _ : replaced by "_" - the rule FrmVorschau uses when a column is dragged into a
'   formula ("Preis netto" -> Nullsafe(Preis_netto)). So "Preis netto" is written Preis_netto, field
'   names like Einheit:Stueck, Steuersatz:19_00, Darstellung:Standard as they are. Names are matched
'   case-insensitively; a later Add with the same name replaces the value. A name is looked up in the
'   variables first, then in the fields - the fields only when EvaluateExpression/LlDlgEditLine get
'   fieldsAvailable = True.
' Formulas: "text" (doubled "" inside = one "), numbers with "." as decimal point, True, False, names,
'   + (numbers: sum; otherwise text concatenation), - * /, = <> < > <= >=, And Or Not (any case),
'   parentheses, and the functions (any case, "$" optional): IF(c, a [, b]) and Cond(c1, v1 [, c2, v2 ...]
'   [, else]) (only the chosen branch is evaluated; no match and no else -> ""), Nullsafe(x),
'   Left$(s, n), Right$(s, n), Mid$(s, start [, len]) (start 1 = first character), Len(s), Upper$(s),
'   Lower$(s), Trim$(s) = AllTrim$(s), Str$(n [, width [, decimals]]), Val(s), Round(n [, decimals]),
'   Contains(s, part), StrPos(s, part) (1-based, 0 = not found), Today(), Now().
'   Text comparison, Contains and StrPos ignore case. Numbers turn into text in the current culture
'   (de-DE: 12,5); text turns into a number for - * / comparisons and Val with "," or "." as decimal
'   sign ("" counts as 0 for - * /; Val gives 0 for text without a leading number).
' Results: String, Double (or the stored Integer etc. of a name used alone), Boolean, Date; a name whose
'   value is DBNull/Nothing gives DBNull.Value when it is the whole formula, Nullsafe() turns it into ""
'   (0 / False when AddFromDataRow knew a numeric / boolean column type), any other use is an error.
'   An empty formula gives "".
' Errors: a syntax error, an unknown name or function, a wrong type or a NULL in use throws a
'   FormatException whose Message is a German text without prefix; every caller in src/ calls
'   EvaluateExpression inside Try/Catch and shows "FEHLER:" & ex.Message (previews) or logs it (sync).
Imports System.Globalization
Imports System.Text

Namespace combit.ListLabel19

    ''' <summary>
    ''' Only Text, Numeric, Date and Boolean exist here, while the List &amp; Label enum has further
    ''' field types that this stub cannot take.
    ''' </summary>
    Public Enum LlFieldType
        Text = 1
        Numeric = 2
        [Date] = 3
        ' value passed as a number by FrmEinstLiefFelder.Uebernahme.vb for the yes/no take-over formula
        [Boolean] = &H2000000
    End Enum

    ' values as passed by number in FrmEinstLiefFelder.Uebernahme.vb and frmEinstLiefDokumente.vb (8, 9)
    Public Enum LlOption
        HelpAvailable = 8
        SortVariables = 9
    End Enum

    ' The names and values defined for formulas (Variables and Fields).
    Public Class LlItemCollection
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Types As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Names As New List(Of String)

        Friend Shared Function CleanName(name As String) As String
            Dim sb As New StringBuilder(name)
            For i = 0 To sb.Length - 1
                If Not Formula.IsNameChar(sb(i)) Then sb(i) = "_"c
            Next
            Return sb.ToString()
        End Function

        Public Sub Add(name As String, value As Object)
            name = CleanName(name)
            If Not Values.ContainsKey(name) Then Names.Add(name)
            Values(name) = value
            Types.Remove(name)
        End Sub

        Public Sub Clear()
            Values.Clear()
            Types.Clear()
            Names.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Names.Count
            End Get
        End Property
    End Class

    Public Class LlVariableCollection
        Inherits LlItemCollection

        ' Every column of the row becomes a variable named after the column.
        Public Sub AddFromDataRow(row As DataRow)
            For Each col As DataColumn In row.Table.Columns
                Add(col.ColumnName, row(col))
                Types(CleanName(col.ColumnName)) = col.DataType
            Next
        End Sub
    End Class

    Public Class LlCore
        Private ReadOnly owner As ListLabel
        Friend SortVariables As Boolean = True
        Friend HelpAvailable As Boolean = True

        Friend Sub New(ll As ListLabel)
            owner = ll
        End Sub

        ' HelpAvailable is kept, but this editor has no help to switch off; SortVariables sorts its name list.
        Public Sub LlSetOption(opt As LlOption, value As Integer)
            Select Case opt
                Case LlOption.HelpAvailable : HelpAvailable = value <> 0
                Case LlOption.SortVariables : SortVariables = value <> 0
            End Select
        End Sub

        ' Formula editor: formula comes in and, on OK, goes back out; title is the window caption.
        Public Sub LlDlgEditLine(hwnd As IntPtr, ByRef formula As String, fieldType As LlFieldType, title As String, fieldsAvailable As Boolean)
            ' This opens a plain text box with a name list and a live result line, not the List &
            ' Label formula dialog. fieldType only colours the preview and never blocks OK, so a
            ' formula with a syntax error or a result of the wrong type is still passed back.
            Using dlg As New EditLineDialog(owner, formula, fieldType, title, fieldsAvailable)
                ' A handle that belongs to no .NET control, such as a native window, is dropped
                ' here and the dialog opens without an owner, unlike List & Label, which takes any
                ' window handle as parent.
                Dim parent = Control.FromHandle(hwnd)
                If If(parent Is Nothing, dlg.ShowDialog(), dlg.ShowDialog(parent)) = DialogResult.OK Then formula = dlg.FormulaText
            End Using
        End Sub
    End Class

    Public Class ListLabel
        Public ReadOnly Property Variables As New LlVariableCollection
        Public ReadOnly Property Fields As New LlItemCollection
        Public ReadOnly Property Core As LlCore

        Public Sub New()
            Core = New LlCore(Me)
        End Sub

        ''' <summary>
        ''' Only the syntax and functions listed in the header comment are understood here. Any
        ''' other function or operator of the List &amp; Label formula language ends in a
        ''' FormatException instead of a result.
        ''' </summary>
        Public Function EvaluateExpression(formula As String, fieldsAvailable As Boolean) As Object
            Return New Formula(Me, formula, fieldsAvailable).Evaluate()
        End Function
    End Class

    ' A name whose value is DBNull/Nothing.
    Friend Class NullValue
        Friend Name As String
        Friend Kind As Type
    End Class

    ' Recursive-descent evaluator; evaluating = False parses a branch without computing it.
    Friend Class Formula
        Private ReadOnly ll As ListLabel
        Private ReadOnly src As String
        Private ReadOnly useFields As Boolean
        Private pos As Integer
        Private tok As String      ' operator text, name, or Nothing at the end
        Private tokKind As Char    ' "o" operator, "n" number, "s" string, "i" name, "e" end
        Private tokValue As Object
        Private tokPos As Integer

        Friend Sub New(owner As ListLabel, text As String, fieldsAvailable As Boolean)
            ll = owner
            src = If(text, "")
            useFields = fieldsAvailable
        End Sub

        Friend Shared Function IsNameChar(c As Char) As Boolean
            Return (c >= "0"c AndAlso c <= "9"c) OrElse (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "a"c AndAlso c <= "z"c) OrElse "äöüÄÖÜß_:".IndexOf(c) >= 0
        End Function

        Private Shared Sub Fail(msg As String)
            Throw New FormatException(msg)
        End Sub

        Friend Function Evaluate() As Object
            If src.Trim() = "" Then Return ""
            NextToken()
            Dim v = ParseOr(True)
            If tokKind <> "e"c Then Fail("Syntaxfehler an Position " & (tokPos + 1) & ": '" & tok & "' unerwartet.")
            Return If(TypeOf v Is NullValue, DBNull.Value, v)
        End Function

        ' ---- tokens ----
        Private Sub NextToken()
            Do While pos < src.Length AndAlso Char.IsWhiteSpace(src(pos))
                pos += 1
            Loop
            tokPos = pos
            tokValue = Nothing
            If pos >= src.Length Then tok = "" : tokKind = "e"c : Return
            Dim c = src(pos)
            If c = """"c Then
                Dim sb As New StringBuilder
                pos += 1
                Do
                    If pos >= src.Length Then Fail("Zeichenkette ab Position " & (tokPos + 1) & " wird nicht geschlossen.")
                    If src(pos) = """"c Then
                        If pos + 1 < src.Length AndAlso src(pos + 1) = """"c Then
                            sb.Append(""""c) : pos += 2
                        Else
                            pos += 1 : Exit Do
                        End If
                    Else
                        sb.Append(src(pos)) : pos += 1
                    End If
                Loop
                tokKind = "s"c : tokValue = sb.ToString() : tok = src.Substring(tokPos, pos - tokPos)
            ElseIf IsNameChar(c) Then
                Do While pos < src.Length AndAlso IsNameChar(src(pos))
                    pos += 1
                Loop
                tok = src.Substring(tokPos, pos - tokPos)
                If tok.All(Function(ch) Char.IsDigit(ch)) Then
                    If pos + 1 < src.Length AndAlso src(pos) = "."c AndAlso Char.IsDigit(src(pos + 1)) Then
                        pos += 1
                        Do While pos < src.Length AndAlso Char.IsDigit(src(pos))
                            pos += 1
                        Loop
                        tok = src.Substring(tokPos, pos - tokPos)
                    End If
                    tokKind = "n"c : tokValue = Double.Parse(tok, CultureInfo.InvariantCulture)
                Else
                    If pos < src.Length AndAlso src(pos) = "$"c Then pos += 1 : tok &= "$"
                    tokKind = "i"c
                End If
            Else
                Dim two = If(pos + 1 < src.Length, src.Substring(pos, 2), "")
                If two = "<>" OrElse two = "<=" OrElse two = ">=" Then
                    tok = two : pos += 2
                ElseIf "+-*/=<>(),".IndexOf(c) >= 0 Then
                    tok = c : pos += 1
                Else
                    Fail("Unerlaubtes Zeichen '" & c & "' an Position " & (pos + 1) & ".")
                End If
                tokKind = "o"c
            End If
        End Sub

        Private Function IsOp(s As String) As Boolean
            Return tokKind = "o"c AndAlso tok = s
        End Function

        Private Function IsWord(s As String) As Boolean
            Return tokKind = "i"c AndAlso String.Equals(tok, s, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub Expect(s As String)
            If Not IsOp(s) Then Fail("Syntaxfehler an Position " & (tokPos + 1) & ": '" & s & "' erwartet" & If(tokKind = "e"c, ", Formel endet.", ", '" & tok & "' gefunden."))
            NextToken()
        End Sub

        ' ---- grammar ----
        Private Function ParseOr(ev As Boolean) As Object
            Dim v = ParseAnd(ev)
            Do While IsWord("Or")
                NextToken()
                Dim l = ev AndAlso ToBool(v)
                Dim r = ParseAnd(ev AndAlso Not l)
                If ev Then v = l OrElse ToBool(r)
            Loop
            Return v
        End Function

        Private Function ParseAnd(ev As Boolean) As Object
            Dim v = ParseNot(ev)
            Do While IsWord("And")
                NextToken()
                Dim l = ev AndAlso ToBool(v)
                Dim r = ParseNot(ev AndAlso l)
                If ev Then v = l AndAlso ToBool(r)
            Loop
            Return v
        End Function

        Private Function ParseNot(ev As Boolean) As Object
            If IsWord("Not") Then
                NextToken()
                Dim v = ParseNot(ev)
                Return If(ev, CObj(Not ToBool(v)), Nothing)
            End If
            Return ParseCompare(ev)
        End Function

        Private Function ParseCompare(ev As Boolean) As Object
            Dim v = ParseAdd(ev)
            If tokKind = "o"c AndAlso (tok = "=" OrElse tok = "<>" OrElse tok = "<" OrElse tok = ">" OrElse tok = "<=" OrElse tok = ">=") Then
                Dim op = tok
                NextToken()
                Dim r = ParseAdd(ev)
                If Not ev Then Return Nothing
                Dim c = Compare(v, r)
                Select Case op
                    Case "=" : Return c = 0
                    Case "<>" : Return c <> 0
                    Case "<" : Return c < 0
                    Case ">" : Return c > 0
                    Case "<=" : Return c <= 0
                    Case Else : Return c >= 0
                End Select
            End If
            Return v
        End Function

        Private Function ParseAdd(ev As Boolean) As Object
            Dim v = ParseMul(ev)
            Do While IsOp("+") OrElse IsOp("-")
                Dim op = tok
                NextToken()
                Dim r = ParseMul(ev)
                If Not ev Then Continue Do
                If op = "+" AndAlso Not (IsNumber(Need(v)) AndAlso IsNumber(Need(r))) Then
                    v = ToText(v) & ToText(r)
                ElseIf op = "+" Then
                    v = ToNum(v) + ToNum(r)
                Else
                    v = ToNum(v) - ToNum(r)
                End If
            Loop
            Return v
        End Function

        Private Function ParseMul(ev As Boolean) As Object
            Dim v = ParseUnary(ev)
            Do While IsOp("*") OrElse IsOp("/")
                Dim op = tok
                NextToken()
                Dim r = ParseUnary(ev)
                If Not ev Then Continue Do
                If op = "*" Then
                    v = ToNum(v) * ToNum(r)
                Else
                    Dim d = ToNum(r)
                    If d = 0 Then Fail("Division durch 0.")
                    v = ToNum(v) / d
                End If
            Loop
            Return v
        End Function

        Private Function ParseUnary(ev As Boolean) As Object
            If IsOp("-") OrElse IsOp("+") Then
                Dim neg = tok = "-"
                NextToken()
                Dim v = ParseUnary(ev)
                If Not ev Then Return Nothing
                Return If(neg, -ToNum(v), ToNum(v))
            End If
            Return ParsePrimary(ev)
        End Function

        Private Function ParsePrimary(ev As Boolean) As Object
            Dim v As Object = Nothing
            Select Case tokKind
                Case "n"c, "s"c
                    v = tokValue
                    NextToken()
                Case "o"c
                    If Not IsOp("(") Then Fail("Syntaxfehler an Position " & (tokPos + 1) & ": '" & tok & "' unerwartet.")
                    NextToken()
                    v = ParseOr(ev)
                    Expect(")")
                Case "i"c
                    Dim name = tok
                    NextToken()
                    If IsOp("(") Then
                        NextToken()
                        v = CallFunction(name, ev)
                    ElseIf String.Equals(name, "True", StringComparison.OrdinalIgnoreCase) Then
                        v = True
                    ElseIf String.Equals(name, "False", StringComparison.OrdinalIgnoreCase) Then
                        v = False
                    Else
                        v = Lookup(name)
                    End If
                Case Else
                    Fail("Formel ist unvollständig.")
            End Select
            Return v
        End Function

        Private Function Lookup(name As String) As Object
            Dim v As Object = Nothing
            Dim items As LlItemCollection = ll.Variables
            If Not items.Values.TryGetValue(name, v) Then
                items = ll.Fields
                If Not (useFields AndAlso items.Values.TryGetValue(name, v)) Then
                    Fail("Unbekannter Name '" & name & "'" & If(ll.Fields.Values.ContainsKey(name), " (Felder sind hier nicht verfügbar).", "."))
                End If
            End If
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                Dim t As Type = Nothing
                items.Types.TryGetValue(name, t)
                Return New NullValue With {.Name = name, .Kind = t}
            End If
            Return v
        End Function

        ' Arguments after "(" up to ")"; IF/Cond evaluate only the chosen branch.
        Private Function CallFunction(name As String, ev As Boolean) As Object
            Dim f = name.TrimEnd("$"c).ToUpperInvariant()
            If f = "IF" OrElse f = "COND" Then
                Dim result As Object = ""
                Dim done = False
                Dim count = 0
                Do
                    Dim c = ParseOr(ev AndAlso Not done)
                    count += 1
                    If Not IsOp(",") Then
                        If count < 2 Then Fail(name & "() braucht mindestens 2 Parameter.")
                        If ev AndAlso Not done Then result = c
                        Exit Do
                    End If
                    NextToken()
                    Dim hit = ev AndAlso Not done AndAlso ToBool(c)
                    Dim v = ParseOr(hit)
                    count += 1
                    If hit Then result = v : done = True
                    If Not IsOp(",") Then Exit Do
                    NextToken()
                Loop
                Expect(")")
                Return result
            End If
            Dim a As New List(Of Object)
            If Not IsOp(")") Then
                Do
                    a.Add(ParseOr(ev))
                    If Not IsOp(",") Then Exit Do
                    NextToken()
                Loop
            End If
            Expect(")")
            Dim n = a.Count
            Select Case f
                Case "NULLSAFE", "LEFT", "RIGHT", "LEN", "UPPER", "LOWER", "TRIM", "ALLTRIM", "VAL", "CONTAINS", "STRPOS", "ROUND", "STR", "MID", "TODAY", "NOW"
                Case Else : Fail("Unbekannte Funktion '" & name & "'.")
            End Select
            Dim ok As Boolean
            Select Case f
                Case "NULLSAFE", "LEN", "UPPER", "LOWER", "TRIM", "ALLTRIM", "VAL" : ok = n = 1
                Case "LEFT", "RIGHT", "CONTAINS", "STRPOS" : ok = n = 2
                Case "ROUND" : ok = n = 1 OrElse n = 2
                Case "MID" : ok = n = 2 OrElse n = 3
                Case "STR" : ok = n >= 1 AndAlso n <= 3
                Case Else : ok = n = 0
            End Select
            If Not ok Then Fail("Falsche Anzahl Parameter für " & name & "().")
            If Not ev Then Return Nothing
            Select Case f
                Case "NULLSAFE"
                    Dim nv = TryCast(a(0), NullValue)
                    If nv Is Nothing Then Return a(0)
                    If nv.Kind Is GetType(Boolean) Then Return False
                    If nv.Kind IsNot Nothing AndAlso nv.Kind.IsValueType AndAlso IsNumber(Activator.CreateInstance(nv.Kind)) Then Return 0.0
                    Return ""
                Case "LEFT"
                    Dim s = ToText(a(0))
                    Return s.Substring(0, Clamp(ToNum(a(1)), s.Length))
                Case "RIGHT"
                    Dim s = ToText(a(0))
                    Dim k = Clamp(ToNum(a(1)), s.Length)
                    Return s.Substring(s.Length - k)
                Case "MID"
                    Dim s = ToText(a(0))
                    Dim st = Clamp(ToNum(a(1)) - 1, s.Length)
                    Return s.Substring(st, If(n = 3, Clamp(ToNum(a(2)), s.Length - st), s.Length - st))
                Case "LEN" : Return ToText(a(0)).Length
                Case "UPPER" : Return ToText(a(0)).ToUpper()
                Case "LOWER" : Return ToText(a(0)).ToLower()
                Case "TRIM", "ALLTRIM" : Return ToText(a(0)).Trim()
                Case "VAL" : Return If(ParseNumber(ToText(a(0)), False), 0.0)
                Case "CONTAINS" : Return ToText(a(0)).IndexOf(ToText(a(1)), StringComparison.CurrentCultureIgnoreCase) >= 0
                Case "STRPOS" : Return ToText(a(0)).IndexOf(ToText(a(1)), StringComparison.CurrentCultureIgnoreCase) + 1
                Case "ROUND" : Return Math.Round(ToNum(a(0)), If(n = 2, CInt(ToNum(a(1))), 0), MidpointRounding.AwayFromZero)
                Case "STR"
                    Dim s = If(n = 3, ToNum(a(0)).ToString("F" & CInt(ToNum(a(2))), CultureInfo.CurrentCulture), ToNum(a(0)).ToString(CultureInfo.CurrentCulture))
                    Return If(n >= 2, s.PadLeft(CInt(ToNum(a(1)))), s)
                Case "TODAY" : Return Date.Today
                Case Else : Return Date.Now
            End Select
        End Function

        ' ---- values ----
        Private Shared Function Clamp(d As Double, max As Integer) As Integer
            Return CInt(Math.Max(0, Math.Min(max, Math.Floor(d))))
        End Function

        Private Shared Function Need(v As Object) As Object
            Dim nv = TryCast(v, NullValue)
            If nv IsNot Nothing Then Fail(nv.Name & " ist leer (NULL) - Nullsafe(" & nv.Name & ") verwenden.")
            Return v
        End Function

        Friend Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal OrElse
                   TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is UInteger OrElse
                   TypeOf v Is ULong OrElse TypeOf v Is UShort OrElse TypeOf v Is SByte
        End Function

        Friend Shared Function ToText(v As Object) As String
            v = Need(v)
            If IsNumber(v) Then Return Convert.ToDouble(v).ToString(CultureInfo.CurrentCulture)
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function

        ' Text as number: "," or "." as decimal sign; with both, the last one is the decimal sign.
        ' whole = True: the whole text must be the number (Nothing otherwise); False: leading number as Val.
        Friend Shared Function ParseNumber(s As String, whole As Boolean) As Double?
            s = s.Trim()
            Dim n = 0
            Do While n < s.Length AndAlso (Char.IsDigit(s(n)) OrElse s(n) = "."c OrElse s(n) = ","c OrElse (n = 0 AndAlso (s(n) = "-"c OrElse s(n) = "+"c)))
                n += 1
            Loop
            If whole AndAlso n < s.Length Then Return Nothing
            Dim t = s.Substring(0, n)
            Dim lastDot = t.LastIndexOf("."c), lastComma = t.LastIndexOf(","c)
            If lastDot >= 0 AndAlso lastComma >= 0 Then
                t = If(lastComma > lastDot, t.Replace(".", "").Replace(",", "."), t.Replace(",", ""))
            ElseIf lastComma >= 0 Then
                t = If(t.IndexOf(","c) = lastComma, t.Replace(",", "."), t.Replace(",", ""))
            ElseIf lastDot >= 0 AndAlso t.IndexOf("."c) <> lastDot Then
                t = t.Replace(".", "")
            End If
            Dim d As Double
            If Double.TryParse(t, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then Return d
            Return Nothing
        End Function

        Private Shared Function ToNum(v As Object) As Double
            v = Need(v)
            If IsNumber(v) Then Return Convert.ToDouble(v)
            If TypeOf v Is String Then
                If CStr(v).Trim() = "" Then Return 0
                Dim d = ParseNumber(CStr(v), True)
                If d.HasValue Then Return d.Value
            End If
            Fail("'" & ToText(v) & "' ist keine Zahl.")
            Return 0
        End Function

        Private Shared Function ToBool(v As Object) As Boolean
            v = Need(v)
            If TypeOf v Is Boolean Then Return CBool(v)
            If IsNumber(v) Then Return Convert.ToDouble(v) <> 0
            Dim b As Boolean
            If TypeOf v Is String AndAlso Boolean.TryParse(CStr(v).Trim(), b) Then Return b
            Fail("'" & ToText(v) & "' ist kein Wahrheitswert (True/False).")
            Return False
        End Function

        Private Shared Function Compare(a As Object, b As Object) As Integer
            a = Need(a) : b = Need(b)
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return Date.Compare(CDate(a), CDate(b))
            If TypeOf a Is Boolean AndAlso TypeOf b Is Boolean Then Return CBool(a).CompareTo(CBool(b))
            If IsNumber(a) OrElse IsNumber(b) Then
                Dim x = If(IsNumber(a), Convert.ToDouble(a), ParseNumber(ToText(a), True))
                Dim y = If(IsNumber(b), Convert.ToDouble(b), ParseNumber(ToText(b), True))
                If x.HasValue AndAlso y.HasValue Then Return x.Value.CompareTo(y.Value)
            End If
            Return String.Compare(ToText(a), ToText(b), StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    ' The editor window of LlDlgEditLine.
    Friend Class EditLineDialog
        Inherits Form
        Private ReadOnly ll As ListLabel
        Private ReadOnly useFields As Boolean
        Private ReadOnly kind As LlFieldType
        Private ReadOnly box As New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Private ReadOnly list As New ListBox With {.Dock = DockStyle.Right, .Width = 240, .IntegralHeight = False, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Private ReadOnly preview As New Label With {.Dock = DockStyle.Bottom, .Height = 44, .AutoEllipsis = True, .Padding = New Padding(4)}

        Friend Sub New(owner As ListLabel, formula As String, fieldType As LlFieldType, title As String, fieldsAvailable As Boolean)
            ll = owner
            useFields = fieldsAvailable
            kind = fieldType
            Text = title
            Size = New Size(820, 460)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            ShowInTaskbar = False
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Width = 90}
            Dim cancel As New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Width = 90}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({cancel, ok})
            CancelButton = cancel
            Controls.Add(box)
            Controls.Add(list)
            Controls.Add(preview)
            Controls.Add(buttons)
            Dim names As New List(Of String)(ll.Variables.Names)
            If useFields Then names.AddRange(ll.Fields.Names)
            If ll.Core.SortVariables Then names.Sort(StringComparer.CurrentCultureIgnoreCase)
            list.Items.AddRange(names.ToArray())
            AddHandler list.DoubleClick, Sub()
                                             If list.SelectedItem Is Nothing Then Return
                                             box.SelectedText = CStr(list.SelectedItem)
                                             box.Focus()
                                         End Sub
            AddHandler box.TextChanged, Sub() ShowPreview()
            box.Text = If(formula, "")
            box.SelectionStart = box.TextLength
            ShowPreview()
        End Sub

        Friend ReadOnly Property FormulaText As String
            Get
                Return box.Text
            End Get
        End Property

        Private Sub ShowPreview()
            Dim s As String
            Try
                Dim v = ll.EvaluateExpression(box.Text, useFields)
                s = If(TypeOf v Is DBNull, "(NULL)", Formula.ToText(v))
                Dim want = Nothing
                If kind = LlFieldType.Boolean AndAlso Not TypeOf v Is Boolean Then want = "Wahrheitswert"
                If kind = LlFieldType.Numeric AndAlso Not Formula.IsNumber(v) AndAlso Not Formula.ParseNumber(s, True).HasValue Then want = "Zahl"
                If kind = LlFieldType.Date AndAlso Not TypeOf v Is Date AndAlso Not Date.TryParse(s, New Date) Then want = "Datum"
                If want IsNot Nothing Then s = "FEHLER: Ergebnis ist kein(e) " & want & ": " & s
            Catch ex As Exception
                s = "FEHLER: " & ex.Message
            End Try
            preview.Text = "Vorschau: " & s
            preview.BackColor = If(s.StartsWith("FEHLER"), Color.LightPink, Color.LightGreen)
        End Sub
    End Class

End Namespace
