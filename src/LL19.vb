Imports combit.ListLabel19

''' <summary>
''' The program's List &amp; Label object (formula engine and formula editor) and its helpers.
''' </summary>
Module LL19
    ''' <summary>The engine every form and the sync use; created by LL_Initialisieren at start.</summary>
    Public LL As ListLabel
    ''' <summary>The supplier-file row whose columns the formulas currently see as variables.</summary>
    Public LL_CurrentDataRow As DataRow

    Public Sub LL_Initialisieren()
        LL = New ListLabel()
    End Sub

    ''' <summary>
    ''' Maps a FELDZUWEISUNGEN.FELDTYP (STRING, INTEGER, DOUBLE, BOOLEAN, DATE, DATETIME, TIMESTAMP) to the
    ''' editor's field type; anything else is edited as text.
    ''' </summary>
    Public Function LL_GET_Feldtyp(typ As String) As LlFieldType
        Select Case If(typ, "").Trim.ToUpper
            Case "INTEGER", "DOUBLE"
                Return LlFieldType.Numeric
            Case "BOOLEAN"
                Return LlFieldType.Boolean
            Case "DATE", "DATETIME", "TIMESTAMP"
                Return LlFieldType.Date
            Case Else
                Return LlFieldType.Text
        End Select
    End Function

    ''' <summary>
    ''' The names (variables/fields) a formula uses, each once, in order of first use, joined by ","
    ''' (stored in FELDZUWEISUNGEN.USEDIDENTIFIERS). Skips "…" literals, function names (a name followed
    ''' by "(" or "$("), numbers and the words And, Or, Not, True, False. Name characters are those of the
    ''' engine: 0-9 A-Z a-z äöüÄÖÜß _ :. Example: IF(Nullsafe(Preis_netto)>0,"ja",Einheit:Stueck) gives
    ''' "Preis_netto,Einheit:Stueck".
    ''' </summary>
    Public Function LL_Get_UsedIdentifierslist(formula As String) As String
        Const NameChars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyzäöüÄÖÜß_:"
        Dim keywords As String() = {"AND", "OR", "NOT", "TRUE", "FALSE"}
        Dim found As New List(Of String)
        Dim s As String = If(formula, "")
        Dim i As Integer = 0
        Do While i < s.Length
            If s(i) = """"c Then
                ' A literal ends at the next single quote mark; "" inside stays in the literal.
                i += 1
                Do While i < s.Length
                    If s(i) = """"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = """"c Then i += 1 Else Exit Do
                    End If
                    i += 1
                Loop
                i += 1
            ElseIf NameChars.IndexOf(s(i)) >= 0 Then
                Dim start As Integer = i
                Do While i < s.Length AndAlso NameChars.IndexOf(s(i)) >= 0
                    i += 1
                Loop
                Dim word As String = s.Substring(start, i - start)
                Dim j As Integer = i
                If j < s.Length AndAlso s(j) = "$"c Then j += 1
                Do While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                Loop
                Dim isFunction As Boolean = j < s.Length AndAlso s(j) = "("c
                Dim isNumber As Boolean = word.All(Function(c) Char.IsDigit(c))
                If isNumber AndAlso i + 1 < s.Length AndAlso s(i) = "."c AndAlso Char.IsDigit(s(i + 1)) Then
                    i += 1
                    Do While i < s.Length AndAlso Char.IsDigit(s(i))
                        i += 1
                    Loop
                End If
                If Not isFunction AndAlso Not isNumber AndAlso Not keywords.Contains(word.ToUpper) AndAlso
                   Not found.Any(Function(f) String.Equals(f, word, StringComparison.OrdinalIgnoreCase)) Then
                    found.Add(word)
                End If
            Else
                i += 1
            End If
        Loop
        Return String.Join(",", found)
    End Function
End Module
