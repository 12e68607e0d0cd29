' Maps supplier article fields to target columns. It loads the rows of the Feldzuweisungen table
' for the three article target tables into a grid and shows the selected row in detail controls.
' Edits are written back with a parameterised UPDATE and mirrored into the cached dataset row. A
' List & Label line editor can build the assignment expression. HashSpaltenindex maps column names
' to grid column indices and is rebuilt by DGVFuellen, which must run before any row is read.
' Every row change first saves the previously shown field, using the ID still held in lblID, and
' only then loads the new row.
Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Imports PureComponents.DataGrid
Imports PureComponents.EntrySet

Imports PureComponents.EntrySet.Lists
Imports System.Security.AccessControl
Partial Public Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before Shown: it loads the stored form settings, wires KeyDown on two text boxes, and
    ''' shows the update-only hint when the ONLYUPDATE parameter is set.
    ''' </summary>
    Private Sub FrmEinstLiefFelder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Protokoll.WriteEntry("Modul: Einstellungen->Felder (Artikel) wurde aufgerufen", 999)
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        CSVDateicombo_setzen(Me)
        AddHandler txtArtikUebernehmen.KeyDown, AddressOf Pure_FeldKeyDown
        AddHandler txtFeldzuweisung.KeyDown, AddressOf Pure_FeldKeyDown
        lblOnlyUpdate.Visible = FBGetProgrammParameter("ONLYUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
    End Sub

    ''' <summary>
    ''' Fills and lays out the grid, then loads the first visible row into the detail controls so
    ''' the form opens with a field already selected.
    ''' </summary>
    Private Sub FrmEinstLiefFelder_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim laystr As String

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        laystr = FBGetProgrammParameter("LAYOUT_ARTIKEL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
        GetAlleFormularControls(Me)
        ' Outside the IDE the detail labels are shrunk to zero size instead of hidden, so they
        ' stay invisible but keep carrying the current row's values (lblID is later read as the
        ' save key).
        If Not IsIde() Then
            lblID.Size = New Size(0, 0)
            lblFeldbeschreibung.Size = New Size(0, 0)
            lblFeldname.Size = New Size(0, 0)
            lblFeldtyp.Size = New Size(0, 0)
            lblFeldlaenge.Size = New Size(0, 0)
            lblZieltabelle.Size = New Size(0, 0)
            Me.Refresh()
        End If
        DGVFuellen()
        ' The saved column layout is applied only when the parameter is neither this marker value
        ' nor empty.
        If laystr <> "FEHLERFEHLERFEHLER" And laystr <> "" Then
            LightGrid_LoadColumnLayoutOrder(DGVFelder, laystr)
        End If
        DGVFelder.Refresh()
        If DGVFelder.Rows.Count > 0 Then
            ' Any failure here, such as a missing column key, is swallowed and leaves the detail
            ' controls as they were.
            Try
                ' Uses the first drawn row rather than Rows(0), so after sorting or layout the top
                ' row on screen is the one selected.
                DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Selected = True
                DGVFelder.CurrentRow = DGVFelder.Rows(DGVFelder.DrawedRows.Item(0).Index)
                ' Unlike the click path, this start-up load does not set lblZieltabelle,
                ' chkGesperrt or Ist_Pflichtfeld.
                lblID.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("ID")).Text, "")
                lblFeldname.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDNAME")).Text, "")
                lblFeldtyp.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDTYP")).Text, "")
                lblFeldlaenge.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDLAENGE")).Text, "")
                lblFeldbeschreibung.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDBESCHREIBUNG")).Text, "")
                txtHilfe.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("HILFE")).Text, "").Trim
                If txtHilfe.Text = "" Then
                    txtHilfe.Visible = False
                    cmdHilfeAbbruch.Visible = False
                    cmdHilfe.Enabled = False
                Else
                    cmdHilfe.Enabled = True
                End If
                txtFeldzuweisung.Text = StringNOTDBNull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDZUWEISUNG")).Text, "").Trim
                chkFeldNoUpdate.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("FELDNOUPDATE")).Text, False)
                chkInaktiv.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("INAKTIV")).Text, False)
                chkUnterschied.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(DGVFelder.DrawedRows.Item(0).Index).Cells.Item(HashSpaltenindex.Item("UNTERSCHIED")).Text, False)
                ' Enables the DragDrop handler below, which appends dropped text to the
                ' assignment.
                txtFeldzuweisung.AllowDrop = True
                Feldzuweisung_Textchange()
            Catch ex As Exception
            End Try
        End If
        Formular_CheckGesperrt()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads the field list from the database and rebuilds the grid columns and the name-to-index
    ''' map in step with each other.
    ''' </summary>
    Public Sub DGVFuellen()
        Dim sql As String

        ' The map is cleared first because the Add calls below would throw on keys left from an
        ' earlier fill.
        HashSpaltenindex.Clear()
        sql = "Select * from Feldzuweisungen where "
        ' Only rows for the three article target tables are shown, and rows flagged invisible are
        ' excluded.
        sql = sql & "(" & "Zieltabelle='s_articles' or Zieltabelle='s_articles_attributes' or Zieltabelle='s_articles_details'" & ")"
        sql = sql & " and invisible=0 order by feldname;"
        FBFillDataset("FELDZUWEISUNGEN", FBDataAdapter_Feldzuweisungen, "", sql, "", FB_CON_LieferantTabelle, Nothing)
        DGVFelder.ShowFilterRow = False
        DGVFelder.ShowFxRow = False
        DGVFelder.ShowGridHeader = False
        DGVFelder.AllowBanding = False

        DGVFelder.ShowListNavigator = False
        DGVFelder.ShowTotalRow = False
        DGVFelder.ShowAlternateRows = True
        DGVFelder.AllowEditing = False
        DGVFelder.ShowInsertRow = False
        DGVFelder.ShowSelectedCellBorder = False
        DGVFelder.SelectionMode = LightGridSelectionMode.CellMultiRow
        DGVFelder.Style.ListStyle.TrackingMode = LightGridTrackingMode.Row
        DGVFelder.AllowColumnWidthChange = True
        DGVFelder.AllowSorting = True
        DGVFelder.AllowRowHeightChange = True
        DGVFelder.AllowFixedColumnChange = False
        DGVFelder.ShowStatusRow = True
        DGVFelder.StatusRowMode = LightGridStatusRowMode.Always
        ' This later assignment overrides the False set earlier, so the header is shown.
        DGVFelder.ShowGridHeader = True
        DGVFelder.HeaderText = "Feldzuweisung"
        DGVFelder.StatusRowText = "Feldzuweisung"
        DGVFelder.Style.ListStyle.AlternatingRowBackColor = System.Drawing.Color.LightYellow

        ' Each index added to HashSpaltenindex must equal the column's position in this Add
        ' sequence. For example, ID is the 13th column added, so it maps to 12; reordering these
        ' calls without renumbering would make every detail lookup read the wrong cell.
        DGVFelder.Columns.Clear()
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDNAME"))
        HashSpaltenindex.Add("FELDNAME", 0)
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDBESCHREIBUNG"))
        HashSpaltenindex.Add("FELDBESCHREIBUNG", 1)
        DGVFelder.Columns.Add(DefineDGVFelderCol("ZIELTABELLE"))
        HashSpaltenindex.Add("ZIELTABELLE", 2)
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDZUWEISUNG"))
        HashSpaltenindex.Add("FELDZUWEISUNG", 3)
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDTYP"))
        HashSpaltenindex.Add("FELDTYP", 4)
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDLAENGE"))
        HashSpaltenindex.Add("FELDLAENGE", 5)
        DGVFelder.Columns.Add(DefineDGVFelderCol("FELDNOUPDATE"))
        HashSpaltenindex.Add("FELDNOUPDATE", 6)
        DGVFelder.Columns.Add(DefineDGVFelderCol("INAKTIV"))
        HashSpaltenindex.Add("INAKTIV", 7)
        DGVFelder.Columns.Add(DefineDGVFelderCol("PFLICHT"))
        HashSpaltenindex.Add("PFLICHT", 8)
        DGVFelder.Columns.Add(DefineDGVFelderCol("POSSIBLEVALUES"))
        HashSpaltenindex.Add("POSSIBLEVALUES", 9)
        DGVFelder.Columns.Add(DefineDGVFelderCol("CHANGETIME"))
        HashSpaltenindex.Add("CHANGETIME", 10)
        DGVFelder.Columns.Add(DefineDGVFelderCol("HILFE"))
        HashSpaltenindex.Add("HILFE", 11)
        DGVFelder.Columns.Add(DefineDGVFelderCol("ID"))
        HashSpaltenindex.Add("ID", 12)
        DGVFelder.Columns.Add(DefineDGVFelderCol("USEDIDENTIFIERS"))
        HashSpaltenindex.Add("USEDIDENTIFIERS", 13)
        DGVFelder.Columns.Add(DefineDGVFelderCol("GESPERRT"))
        HashSpaltenindex.Add("GESPERRT", 14)
        DGVFelder.Columns.Add(DefineDGVFelderCol("UNTERSCHIED"))
        HashSpaltenindex.Add("UNTERSCHIED", 15)

        DGVFelder.FixedColumns = 0
        DGVFelder.DataSource = FBDataset.Tables("FELDZUWEISUNGEN")
        Try
            ' DataSet table lookup by name falls back to a case-insensitive match, so this finds
            ' the table filled above. The header then reads, for example, "Feldzuweisung (42
            ' Felder)".
            DGVFelder.HeaderText = "Feldzuweisung (" & FBDataset.Tables("Feldzuweisungen").Rows.Count.ToString & " Felder)"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DgvFelder_CellClick(source As Object, e As LightGrid.CellClickEventArgs) Handles DGVFelder.CellClick
        ' Negative row indices (header-type rows) are ignored.
        If e.Cell.Row.Index >= 0 Then
            DGVTabellenfelderClick(e)
            ' Outside LupenFeldercheck mode, the formula button is enabled only while the preview
            ' form is loaded, and that form is brought forward.
            If LupenFeldercheck = False Then
                If FormIsLoaded("frmVorschau") Then
                    FrmVorschau.BringToFront()
                    cmdLL_FX.Enabled = True
                Else
                    cmdLL_FX.Enabled = False
                End If
            End If
        End If
    End Sub
    Private Sub DgvLTabellenfelder_CellDoubleClick(source As Object, e As LightGrid.CellDoubleClickEventArgs) Handles DGVFelder.CellDoubleClick
        ' Opening the formula editor on double-click reuses the button's handler, including its
        ' preview-form checks.
        cmdLL_FX.PerformClick()
    End Sub

    Private Sub DgvLTabellenfelder_RowSelected(sender As Object, e As LightGrid.RowSelectedEventArgs) Handles DGVFelder.RowSelected
        ' Keyboard or programmatic row selection is routed through the same handler as a mouse
        ' click, so the previous field is saved here as well.
        DgvFelder_CellClick(DGVFelder, New PureComponents.EntrySet.Lists.LightGrid.CellClickEventArgs(e.Cell))
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the detail controls and sets the mandatory-field state and the
    ''' status row text. Outside LupenFeldercheck mode, it saves the previously shown field first.
    ''' </summary>
    Public Sub DGVTabellenfelderClick(Zelle As LightGrid.CellClickEventArgs)
        Dim Zeilenindex As Integer
        Dim StatusRowText As String = ""
        Dim arr As String()

        ReDim arr(2)
        If LupenFeldercheck = False Then
            ' At this point lblID still holds the previous row's ID. It is skipped when empty or
            ' still showing the designer text "ID".
            If lblID.Text <> "" And lblID.Text <> "ID" Then FeldzuweisungSpeichern()
        End If
        Zeilenindex = Zelle.Cell.Row.Index
        ' In LupenFeldercheck mode, inactive rows are not loaded. The controls keep showing the
        ' previous field.
        If LupenFeldercheck = True Then
            If BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("INAKTIV")).Text, False) Then
                Exit Sub
            End If
        End If
        ' Handlers are detached while the controls are filled, so setting the text and check
        ' states does not trigger preview updates or lost-focus logic for a half-loaded row. They
        ' are reattached at the end.
        RemoveHandler txtFeldzuweisung.TextChanged, AddressOf TxtFeldzuweisung_TextChanged
        RemoveHandler chkInaktiv.LostFocus, AddressOf Chkinaktiv_LostFocus
        RemoveHandler chkFeldNoUpdate.LostFocus, AddressOf ChkFeldNoUpdate_LostFocus
        RemoveHandler chkUnterschied.LostFocus, AddressOf ChkUnterschied_LostFocus
        Ist_Pflichtfeld = BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("PFLICHT")).Text, False)
        lblFeldname.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDNAME")).Text, "")
        lblFeldtyp.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDTYP")).Text, "")
        lblFeldlaenge.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDLAENGE")).Text, "")
        lblFeldbeschreibung.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDBESCHREIBUNG")).Text, "")
        txtHilfe.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("HILFE")).Text, "").Trim
        If txtHilfe.Text = "" Then
            txtHilfe.Visible = False
            cmdHilfeAbbruch.Visible = False
            cmdHilfe.Enabled = False
        Else
            cmdHilfe.Enabled = True
        End If
        lblID.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("ID")).Text, "")
        lblZieltabelle.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("ZIELTABELLE")).Text, "")
        txtFeldzuweisung.Text = StringNOTDBNull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDZUWEISUNG")).Text, "")
        chkInaktiv.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("INAKTIV")).Text, False)
        StatusRowText = lblFeldname.Text
        StatusRowText = StatusRowText & " : " & lblFeldbeschreibung.Text
        chkFeldNoUpdate.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("FELDNOUPDATE")).Text, False)
        chkGesperrt.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("GESPERRT")).Text, False)
        chkUnterschied.Checked = BooleanNotDBnull(DGVFelder.Rows.Item(Zeilenindex).Cells.Item(HashSpaltenindex.Item("UNTERSCHIED")).Text, False)
        ' For a mandatory field with an empty assignment, the preview shows an error. The inactive
        ' box is forced off and hidden, so a mandatory field cannot be deactivated. A non-empty
        ' assignment leaves the preview to Feldzuweisung_Textchange below.
        Select Case Ist_Pflichtfeld
            Case True
                If txtFeldzuweisung.Text.Trim = "" Then
                    lblVorschau.Text = "FEHLER: " & "Pflichtfeld nicht gefüllt"
                    lblVorschau.Style.BackColor = Color.LightPink
                End If
                chkInaktiv.Checked = False
                chkInaktiv.Visible = False
            Case False
                If txtFeldzuweisung.Text.Trim = "" Then
                    lblVorschau.Text = ""
                    lblVorschau.Style.BackColor = Color.LightGreen
                End If
                chkInaktiv.Visible = True
        End Select
        Formular_CheckGesperrt()
        AddHandler txtFeldzuweisung.TextChanged, AddressOf TxtFeldzuweisung_TextChanged
        AddHandler chkInaktiv.LostFocus, AddressOf Chkinaktiv_LostFocus
        AddHandler chkFeldNoUpdate.LostFocus, AddressOf ChkFeldNoUpdate_LostFocus
        AddHandler chkUnterschied.LostFocus, AddressOf ChkUnterschied_LostFocus
        DGVFelder.StatusRowText = StatusRowText
        ' Called explicitly because TextChanged was detached while txtFeldzuweisung was set.
        Feldzuweisung_Textchange()

    End Sub
    ''' <summary>
    ''' Reset to False after each successful update, so a later failure is reported again.
    ''' </summary>
    Private SpeicherFehlerGemeldet As Boolean = False
    ''' <summary>
    ''' Writes the assignment text and the three flags for the row whose ID is in lblID, then
    ''' mirrors the same values into the cached dataset row so the grid matches the database.
    ''' </summary>
    Public Sub FeldzuweisungSpeichern()
        Dim SqueryL As FbCommand
        Dim sql As String

        ' Val returns 0 for empty or non-numeric text such as "ID", so nothing is saved before a
        ' row has been loaded.
        If Val(lblID.Text) = 0 Then Exit Sub

        'Updateanweisung an datenbank senden 
        sql = "Update Feldzuweisungen set "
        sql = sql & " Feldzuweisung=@Feldzuweisung,INAKTIV=@INAKTIV,FELDNOUPDATE=@FELDNOUPDATE,UNTERSCHIED=@UNTERSCHIED "
        sql = sql & " where id=@id;"
        SqueryL = New FbCommand(sql, FB_CON_LieferantTabelle)
        SqueryL.Parameters.AddWithValue("@Feldzuweisung", txtFeldzuweisung.Text)
        ' The flags are stored as the strings "True" or "False", and the cached row below uses the
        ' same form.
        SqueryL.Parameters.AddWithValue("@INAKTIV", chkInaktiv.Checked.ToString)
        SqueryL.Parameters.AddWithValue("@FELDNOUPDATE", chkFeldNoUpdate.Checked.ToString)
        SqueryL.Parameters.AddWithValue("@UNTERSCHIED", chkUnterschied.Checked.ToString)
        SqueryL.Parameters.AddWithValue("@ID", CInt(lblID.Text))
        If Not FBExecuteQueryWithParameter(SqueryL).Result Then
            SqueryL.Dispose()
            ' Saving runs on every keystroke, so a lasting failure is shown once until a save works again.
            If Not SpeicherFehlerGemeldet Then
                SpeicherFehlerGemeldet = True
                Meldung = "Die Feldzuweisung für " & lblFeldname.Text & " konnte nicht gespeichert werden!"
                MessageBox.Show(Meldung)
            End If
            Exit Sub
        End If
        SpeicherFehlerGemeldet = False
        SqueryL.Dispose()
        ' Feldzuweisungen-DB auch aktualisieren
        Dim curr_row As DataRow
        ' Rows.Find searches by the table's primary key. If the row is not found, the cache is
        ' left unchanged even though the database was updated.
        curr_row = FBDataset.Tables("FELDZUWEISUNGEN").Rows.Find(CInt(lblID.Text))
        If Not IsNothing(curr_row) Then
            curr_row.BeginEdit()
            curr_row.Item("FELDZUWEISUNG") = txtFeldzuweisung.Text
            curr_row.Item("INAKTIV") = chkInaktiv.Checked.ToString
            curr_row.Item("FELDNOUPDATE") = chkFeldNoUpdate.Checked.ToString
            curr_row.Item("UNTERSCHIED") = chkUnterschied.Checked.ToString
            ' CHANGETIME is set only in the cached row; the UPDATE does not send it.
            curr_row.Item("CHANGETIME") = Now
            curr_row.EndEdit()
        End If
    End Sub
    ''' <summary>
    ''' Opens the List &amp; Label line editor on the current assignment and writes the edited
    ''' expression back into txtFeldzuweisung.
    ''' </summary>
    Private Sub CmdFX_LL_Click(sender As Object, e As EventArgs) Handles cmdLL_FX.Click
        Dim forrestattribute As Boolean
        Dim fx_result As String = txtFeldzuweisung.Text
        Dim title_str As String = lblFeldname.Text
        Dim feldtyp As combit.ListLabel19.LlFieldType
        Dim flengenstr As String() = {"", "", ""}

        ' Without a visible preview form there is nothing to evaluate against, so the preview is
        ' hidden and the button is disabled until a later click enables it again.
        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE TABELLE GEÖFFNET!>"
            lblVorschau.Style.BackColor = Color.LightPink
            lblVorschau.Visible = False
            lblVorschau_Hinweis.Visible = False
            cmdLL_FX.Enabled = False
            Exit Sub
        End If
        FrmVorschau.Enabled = True
        If IsNothing(DGVFelder.CurrentRow) Then
            Meldung = "Bitte eine gültige Zeile aus der Vorschautabelle auswählen!"
            MessageBox.Show(Meldung)
            Exit Sub
        End If
        LL19.LL.Core.LlSetOption(combit.ListLabel19.LlOption.HelpAvailable, 0)
        LL19.LL.Core.LlSetOption(combit.ListLabel19.LlOption.SortVariables, 0)

        Try
            ' If the type cannot be resolved, the error is logged and feldtyp keeps its default
            ' enum value, so the editor still opens.
            feldtyp = LL19.LL_GET_Feldtyp(lblFeldtyp.Text.ToUpper)
        Catch ex As Exception
            Meldung = "Feldtyp kann nicht bestimmt werden: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try

        ' Registers variables and fields for the current field name. The editor is given fields
        ' only when at least one was defined.
        LL_DefineVars_and_fields(True, lblFeldname.Text)
        If LL19.LL.Fields.Count > 0 Then forrestattribute = True

        title_str = title_str & " - " & lblFeldbeschreibung.Text
        Try
            ' fx_result starts as the current assignment and is passed into the editor. Its value
            ' afterwards becomes the new text, which raises TextChanged and so refreshes the
            ' preview. If the editor throws, the text stays unchanged.
            LL19.LL.Core.LlDlgEditLine(Me.Handle, fx_result, feldtyp, title_str, forrestattribute)
            txtFeldzuweisung.Text = fx_result
        Catch ex As Exception
        End Try
        FrmVorschau.Enabled = True
    End Sub
    ''' <summary>
    ''' Dropped text replaces the current selection. When the box already has content, the drop is
    ''' prefixed with " + ". For example, "A" with the caret at the end plus a dropped "B" gives "A
    ''' + B".
    ''' </summary>
    Private Sub TxtFeldzuweisung_DragDrop(sender As Object, e As DragEventArgs) Handles txtFeldzuweisung.DragDrop
        Dim s As String
        If e.Data.GetDataPresent(DataFormats.Text) Then
            s = e.Data.GetData(DataFormats.StringFormat)
            If txtFeldzuweisung.Text.Trim <> "" Then s = " + " & s
            txtFeldzuweisung.SelectedText = s
        End If
    End Sub

    Private Sub TxtFeldzuweisung_TextChanged(sender As Object, e As EventArgs) Handles txtFeldzuweisung.TextChanged
        ' When the preview form is hidden, the preview label is cleared and hidden and no
        ' evaluation runs.
        If FrmVorschau.Visible = False Then
            lblVorschau.Visible = False
            lblVorschau_Hinweis.Visible = False
            lblVorschau.Text = ""
            Exit Sub
        Else
            lblVorschau.Visible = True
            lblVorschau_Hinweis.Visible = True
        End If

        ' Recomputes the preview for the new assignment text.
        Feldzuweisung_Textchange()
    End Sub

End Class
