Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Links the entry fields of the settings forms with the parameter tables (APPPARAMETER /
''' LIEFPARAMETER), and keeps column layout and mouse wheel of the LightGrid grids.
''' </summary>
Module mdlPureComponentsFB

    ' Name prefixes of the bound fields (compared without case); the parameter name is the
    ' control name without it: txtArtikUebernehmen -> ARTIKUEBERNEHMEN, comboftpssl -> FTPSSL.
    Private ReadOnly Praefixe As String() = {"txt", "chk", "combo", "nud", "rad"}

    ''' <summary>Fills every bound field of the form from the parameter table (FBCon Nothing = main database).</summary>
    Public Sub Pure_Formularfelder_Laden(frm As Form, Tabelle As String, FBCon As FbConnection, Optional Reserve As Object = Nothing)
        For Each c As Control In AllControls(frm)
            Dim Name As String = Parametername(c)
            If Name = "" Then Continue For
            Try
                Dim Wert As Object = FBGetProgrammParameter(Name, Parametertyp(c), Tabelle, FBCon)
                If TypeOf c Is CheckBox Then
                    CType(c, CheckBox).Checked = BooleanNotDBnull(Wert, False)
                ElseIf TypeOf c Is RadioButton Then
                    ' Only the stored choice is set; setting it clears the other buttons of the group.
                    ' Never stored: the choice from the designer stays.
                    If BooleanNotDBnull(Wert, False) Then CType(c, RadioButton).Checked = True
                ElseIf TypeOf c Is NumericUpDown Then
                    ' A number outside the field's range (0 = never stored) leaves the designer's
                    ' value, e.g. 100 for ShopcacheLeerenAlleX, which the sync also takes for 0.
                    Dim Nud As NumericUpDown = CType(c, NumericUpDown)
                    Dim Zahl As Decimal = CDec(Wert)
                    If Zahl >= Nud.Minimum AndAlso Zahl <= Nud.Maximum Then Nud.Value = Zahl
                Else
                    c.Text = StringNOTDBNull(Wert, "")
                End If
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Pure_Formularfelder_Laden " & frm.Name & "." & c.Name & ": " & ex.Message)
            End Try
        Next
    End Sub

    ''' <summary>Stores every bound field of the form in the parameter table (FBCon Nothing = main database).</summary>
    Public Sub Pure_Formularfelder_Schreiben(frm As Form, Tabelle As String, FBCon As FbConnection, Optional Reserve As Object = Nothing)
        For Each c As Control In AllControls(frm)
            Dim Name As String = Parametername(c)
            If Name = "" Then Continue For
            Dim Wert As Object
            If TypeOf c Is CheckBox Then
                Wert = CType(c, CheckBox).Checked
            ElseIf TypeOf c Is RadioButton Then
                Wert = CType(c, RadioButton).Checked
            ElseIf TypeOf c Is NumericUpDown Then
                Wert = CDbl(CType(c, NumericUpDown).Value)
            Else
                Wert = c.Text
            End If
            FBSetProgrammParameter(Name, Parametertyp(c), Wert, Tabelle, FBCon)
        Next
    End Sub

    ''' <summary>
    ''' Parameter name of a bound field: an entry control (text box, edit box, combo box, check box,
    ''' radio button, number field) whose name starts with a known prefix and whose Tag is not
    ''' "indirekt". "" for all other controls.
    ''' </summary>
    Private Function Parametername(c As Control) As String
        If Not (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox OrElse
                TypeOf c Is RadioButton OrElse TypeOf c Is NumericUpDown) Then Return ""
        If c.Tag IsNot Nothing AndAlso c.Tag.ToString.Trim.ToLower = "indirekt" Then Return ""
        For Each p As String In Praefixe
            If c.Name.Length > p.Length AndAlso c.Name.StartsWith(p, StringComparison.OrdinalIgnoreCase) Then
                Return c.Name.Substring(p.Length)
            End If
        Next
        Return ""
    End Function

    ''' <summary>Check and radio buttons are BOOLEAN, number fields DOUBLE, all text (passwords too) STRING.</summary>
    Private Function Parametertyp(c As Control) As FBProgramParameterType
        If TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then Return FBProgramParameterType.BOOLEAN
        If TypeOf c Is NumericUpDown Then Return FBProgramParameterType.DOUBLE
        Return FBProgramParameterType.STRING
    End Function

    ' ---------------------------------------------------------------------------------------------
    ' LightGrid: column layout and mouse wheel. The grid shows its data in a DataGridView it
    ' holds as a child control; column order and sorting are read and set there.
    ' ---------------------------------------------------------------------------------------------

    Private Function Tabellenansicht(grid As PureComponents.EntrySet.Lists.LightGrid) As DataGridView
        Return grid.Controls.OfType(Of DataGridView)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Layout of the grid as text: one line per column in display order,
    ''' "Text:&lt;caption&gt;@@@Width:&lt;pixels&gt;@@@Visible:True|False@@@IsSorted:True|False@@@LastSortState:Ascending|Descending".
    ''' </summary>
    Public Function LightGrid_SaveColumnLayoutOrder(grid As PureComponents.EntrySet.Lists.LightGrid) As String
        Dim dgv As DataGridView = Tabellenansicht(grid)
        Dim Spalten As New List(Of PureComponents.EntrySet.Lists.LightGridColumn)
        For i As Integer = 0 To grid.Columns.Count - 1
            Spalten.Add(grid.Columns(i))
        Next
        If dgv IsNot Nothing Then Spalten = Spalten.OrderBy(Function(s) dgv.Columns(s.Index).DisplayIndex).ToList()

        Dim sb As New System.Text.StringBuilder
        For Each s In Spalten
            Dim Sortiert As Boolean = dgv IsNot Nothing AndAlso dgv.SortedColumn IsNot Nothing AndAlso dgv.SortedColumn.Index = s.Index
            Dim Richtung As String = If(Sortiert AndAlso dgv.SortOrder = System.Windows.Forms.SortOrder.Descending, "Descending", "Ascending")
            sb.Append("Text:" & s.Text & "@@@Width:" & s.Width.ToString & "@@@Visible:" & s.Visible.ToString &
                      "@@@IsSorted:" & Sortiert.ToString & "@@@LastSortState:" & Richtung & vbNewLine)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Applies a layout (see LightGrid_SaveColumnLayoutOrder; other Key:Value pairs are ignored):
    ''' columns are found by caption (case ignored) and get width, visibility and the position of
    ''' their line; a column marked IsSorted sorts the grid. "" or "FEHLERFEHLERFEHLER" leaves the
    ''' grid as it is.
    ''' </summary>
    Public Sub LightGrid_LoadColumnLayoutOrder(grid As PureComponents.EntrySet.Lists.LightGrid, layout As String)
        If layout Is Nothing OrElse layout.Trim = "" OrElse layout = "FEHLERFEHLERFEHLER" Then Exit Sub
        Dim dgv As DataGridView = Tabellenansicht(grid)
        Dim Reihenfolge As New List(Of DataGridViewColumn)
        Dim SortSpalte As DataGridViewColumn = Nothing
        Dim SortRichtung As System.ComponentModel.ListSortDirection = System.ComponentModel.ListSortDirection.Ascending

        For Each Zeile As String In layout.Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Dim Werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each Teil As String In Zeile.Split({"@@@"}, StringSplitOptions.None)
                Dim p As Integer = Teil.IndexOf(":"c)
                If p > 0 Then Werte(Teil.Substring(0, p).Trim) = Teil.Substring(p + 1)
            Next
            If Not Werte.ContainsKey("Text") Then Continue For

            Dim Spalte As PureComponents.EntrySet.Lists.LightGridColumn = Nothing
            For i As Integer = 0 To grid.Columns.Count - 1
                If String.Equals(grid.Columns(i).Text, Werte("Text"), StringComparison.OrdinalIgnoreCase) Then
                    Spalte = grid.Columns(i)
                    Exit For
                End If
            Next
            If Spalte Is Nothing Then Continue For

            If Werte.ContainsKey("Width") Then Spalte.Width = CInt(Val(Werte("Width")))
            If Werte.ContainsKey("Visible") Then Spalte.Visible = Werte("Visible").Trim.ToLower = "true"
            If dgv IsNot Nothing Then
                Reihenfolge.Add(dgv.Columns(Spalte.Index))
                If Werte.ContainsKey("IsSorted") AndAlso Werte("IsSorted").Trim.ToLower = "true" Then
                    SortSpalte = dgv.Columns(Spalte.Index)
                    SortRichtung = If(Werte.ContainsKey("LastSortState") AndAlso Werte("LastSortState").Trim.ToLower = "descending",
                                      System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        Next

        If dgv Is Nothing Then Exit Sub
        ' Columns not named in the layout follow in their present order.
        Reihenfolge.AddRange(dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) Not Reihenfolge.Contains(c)).OrderBy(Function(c) c.DisplayIndex).ToList())
        For Each c As DataGridViewColumn In Reihenfolge
            AnsEnde(c)
        Next

        If SortSpalte IsNot Nothing AndAlso dgv.DataSource IsNot Nothing Then
            Try
                dgv.Sort(SortSpalte, SortRichtung)
            Catch ex As Exception
                ' column cannot be sorted: the order stays as it is
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves a column to the last display position. Moving the columns one after the other to the
    ''' end gives their order; it avoids shifting to a middle position, which the DataGridView of
    ''' Mono gets wrong. Mono takes a position past the end, .NET wants the last one.
    ''' </summary>
    Private Sub AnsEnde(c As DataGridViewColumn)
        Try
            c.DisplayIndex = c.DataGridView.Columns.Count
        Catch ex As ArgumentOutOfRangeException
            c.DisplayIndex = c.DataGridView.Columns.Count - 1
        End Try
    End Sub

    ''' <summary>
    ''' Mouse wheel on a grid, as the forms handle it for their own grids: the current row moves
    ''' one row up (wheel up) or down in the order shown and is scrolled into view. Returns its
    ''' index into grid.Rows; -1 if the grid has no rows or the current row is the first/last one.
    ''' </summary>
    Public Function PureLightGridMouseScroll(e As MouseEventArgs, grid As PureComponents.EntrySet.Lists.LightGrid) As Integer
        Dim dgv As DataGridView = Tabellenansicht(grid)
        Dim Anzahl As Integer = grid.DrawedRows.Count
        If dgv Is Nothing OrElse Anzahl = 0 OrElse e.Delta = 0 Then Return -1

        ' Without a current row the move starts from the first row shown.
        Dim Position As Integer = If(dgv.CurrentCell Is Nothing, 0, dgv.CurrentCell.RowIndex)
        Dim Neu As Integer = Position + If(e.Delta < 0, 1, -1)
        If Neu < 0 OrElse Neu >= Anzahl Then Return -1
        Dim Zeile As Integer = grid.DrawedRows(Neu).Index
        grid.ScrollToRow(Zeile)
        grid.CurrentRow = grid.Rows(Zeile)
        Return Zeile
    End Function

End Module
