' Handles the article-takeover formula, bulk deactivation of empty field assignments, the grid's
' default column layout, a help overlay and the lookup of related tables for the field-assignment
' settings form. The takeover formula is edited in the List & Label line editor. It is written to
' the Feldzuweisungen table over the Firebird connection and evaluated at once to fill a preview
' label. The editor button works only while frmVorschau is visible, and it disables that form
' while the dialog runs. Deactivating empty assignments updates the database, then reloads the
' grid and reapplies the default layout. Relation lookups fill the MySQL dataset table
' "Relationen" and show it in frmRelationen.
Imports combit.ListLabel19
Imports FirebirdSql.Data.FirebirdClient
Imports PureComponents.EntrySet.Lists

Partial Public Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form

    '==================================================================================================
    '=== Formular zum einstellen der entspr. Synczuweisungen
    '=== Aufbau:
    '=== ObjektName: __ERSTE 2 Buchstaben kennzeichen Art__ObjektName ALS BEISPIEL cmbPhaseN
    '=== Erste Buchstaben Objektbezeichner: txt = Textfeld (von EntrySet) - (nv_) Neu und verwendet Overlay Tooltipp
    '===                                    cmb = Combo-/ Dropdownfeld (von EntrySet)
    '===                                    dtp = Datumsfeld (DTP) (msDN)
    '===                                    chk = Chekforfeld (von EntrySet)
    '===                                    cmd = Commandbutton (von EntrySet)
    '===                                    dgv = DatagridView (von msDN)
    '=== ObjektName = Vollständiger Spaltenname
    '=== Beispiel: Dim txtOrt as EntrySet.txt
    '===
    '===================================================================================================
    '================================================================================================================
    Private Sub CmdArtikUebernehmen_Click(sender As Object, e As EventArgs) Handles cmdArtikUebernehmen.Click

        ' Without an open preview form, the preview labels are reset and both this button and
        ' cmdLL_FX are disabled. Nothing in this handler enables them again.
        If FormIsVisible("frmVorschau") = False Then
            lblVorschau.Text = "<KEINE TABELLE GEÖFFNET!>"
            lblVorschau.Style.BackColor = Color.LightPink
            lblVorschau.Visible = False
            lblVorschau_Hinweis.Visible = False
            cmdLL_FX.Enabled = False
            cmdArtikUebernehmen.Enabled = False
            Exit Sub
        End If

        ' The preview form stays disabled while the editor is open. Every exit path below sets it
        ' back to enabled.
        frmVorschau.Enabled = False

        ' A current row in DGVFelder is required. Without one the user is told, and the preview
        ' form is re-enabled before leaving.
        If IsNothing(DGVFelder.CurrentRow) = True Then
            Meldung = "Bitte eine gültige Zeile aus der Vorschautabelle auswählen!"
            MessageBox.Show(Meldung)
            frmVorschau.Enabled = True
            Exit Sub
        End If

        ' Two List & Label options are set to 0 before the variables are defined and the editor is
        ' opened.
        LL.Core.LlSetOption(CType(8, LlOption), 0)
        LL.Core.LlSetOption(CType(9, LlOption), 0)

        Dim theText As String = txtArtikUebernehmen.Text
        Dim strTitel As String = "Artikel übernehmen?"
        Dim fieldType As LlFieldType = CType(33554432, LlFieldType)

        ' Variables and fields are registered with List & Label before the dialog opens, so the
        ' formula editor can offer them.
        LL_DefineVars_and_fields(True, "Artikel übernehmen?")
        Dim bolVal As Boolean = False

        Try
            ' The edited formula comes back in theText and is written into the text box. If the
            ' text changed, that assignment already raises TextChanged, which saves and previews,
            ' so the explicit call afterwards runs the save and the evaluation a second time.
            LL.Core.LlDlgEditLine(Me.Handle, theText, fieldType, strTitel, bolVal)
            txtArtikUebernehmen.Text = theText
            SetVorschauArtikUebernehmen()
        Catch ex As Exception
        End Try

        ' Runs whether or not the dialog and the preview succeeded.
        frmVorschau.Enabled = True

    End Sub

    Private Sub Cmdinaktivsetzen_Click(sender As Object, e As EventArgs) Handles cmdinaktivsetzen.Click

        Meldung = "Wenn eine Feldzuweisung leer ist, dann wird beim Synchronisieren ein vorhandener Wert im Shop mit einem leeren Wert überschrieben." & vbNewLine
        Meldung += "Es sei denn, die Feldzuweisung ist inaktiv geschaltet - dann bleibt das Feld im Shop unangetastet." & vbNewLine
        Meldung += "Diese Funktion setzt alle Feldzuweisungen auf 'inaktiv', die eine leere Feldzuweisung haben." & vbNewLine
        Meldung += "normalerweise ist das eine sinnvolle Sache..." & vbNewLine
        Meldung += "sollen alle auf inaktiv gesetzt werden, die keine Feldzuweisung haben?"

        ' Button2 is the default, so pressing Enter answers No. Only an explicit Yes goes on to
        ' the update.
        Dim result As DialogResult = MessageBox.Show(Meldung, "alle ohne Feldzuweisung inaktiv setzen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, CType(0, MessageBoxOptions), False)

        If result = DialogResult.No Then Exit Sub


        Cursor.Current = Cursors.WaitCursor

        ' Only rows whose trimmed Feldzuweisung is empty and whose Zieltabelle is one of the three
        ' article tables are changed. Assignments for other target tables keep their inaktiv
        ' value.
        Dim strSQL As String = "Update feldzuweisungen set inaktiv='True' where trim(feldzuweisungen.feldzuweisung)='' and " &
                               "(zieltabelle='s_articles' or zieltabelle='s_articles_details'  or " &
                               "zieltabelle='s_articles_attributes');"

        FBExecuteSQLNonQuery(strSQL, FB_CON_LieferantTabelle, "")

        ' Mirrors the update in the detail checkbox when the assignment being edited is empty,
        ' without checking its target table.
        If txtFeldzuweisung.Text.Trim() = "" Then chkInaktiv.Checked = True

        ' The grid is reloaded so the new inaktiv values appear, and the layout is reapplied after
        ' the reload.
        DGVFuellen()
        DefaultLayout_Setzen()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Double-clicking the grid discards any user column changes and restores the default layout.
    ''' </summary>
    Private Sub DGVFelder_DoubleClick(sender As Object, e As EventArgs) Handles DGVFelder.DoubleClick
        DefaultLayout_Setzen()
    End Sub
    Public Sub DefaultLayout_Setzen()

        ' Each line describes one column as "@@@"-separated settings: header text, width, band
        ' indexes, expanded state, sort state and visibility. For example, Feldname has width 200
        ' and is the only column sorted, ascending. POSSIBLEVALUES, ID, USEDIDENTIFIERS and
        ' gesperrt have width 0 and are also invisible, while geändert and HILFE have width 0 but
        ' stay Visible:True.
        Dim parDefaultLayout As String = "Text:Feldname@@@Width:200@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:True@@@LastSortState:Ascending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Feldbeschreibung@@@Width:220@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Zieltabelle@@@Width:100@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Feldzuweisung@@@Width:220@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Feldtyp@@@Width:60@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Feldlänge@@@Width:60@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:nicht aktualisieren@@@Width:100@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:inaktiv@@@Width:50@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:Pflicht@@@Width:50@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:POSSIBLEVALUES@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:False" & vbNewLine
        parDefaultLayout += "Text:geändert@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:HILFE@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        parDefaultLayout += "Text:ID@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:False" & vbNewLine
        parDefaultLayout += "Text:USEDIDENTIFIERS@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:False" & vbNewLine
        parDefaultLayout += "Text:gesperrt@@@Width:0@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:False" & vbNewLine
        parDefaultLayout += "Text:Unterschied@@@Width:50@@@BandVerticalIndex:0@@@BandHorizontalIndex:0@@@Expanded:True@@@IsSorted:False@@@LastSortState:Descending@@@BandName:@@@Visible:True" & vbNewLine
        LightGrid_LoadColumnLayoutOrder(DGVFelder, parDefaultLayout)

    End Sub
    ''' <summary>
    ''' Hides the help overlay and its close button together.
    ''' </summary>
    Private Sub CmdHilfeAbbruch_Click(sender As Object, e As EventArgs) Handles cmdHilfeAbbruch.Click

        txtHilfe.Visible = False
        cmdHilfeAbbruch.Visible = False

    End Sub
    Private Sub CmdHilfe_Click(sender As Object, e As EventArgs) Handles cmdHilfe.Click

        ' With no help text, nothing is shown and any open overlay is hidden.
        If txtHilfe.Text = "" Then
            txtHilfe.Visible = False
            cmdHilfeAbbruch.Visible = False
            Exit Sub
        End If

        ' The box's bottom edge sits on the grid's bottom edge, 100 to the right of the grid. For
        ' example, a grid at (10, 50) with height 400 and a box of height 80 puts the box at (110,
        ' 370). Its width is the form width minus 200.
        txtHilfe.Location = New Point(DGVFelder.Location.X + 100, DGVFelder.Location.Y + DGVFelder.Height - txtHilfe.Height)
        txtHilfe.Width = Width - 200

        ' The close button is placed directly left of the help box, top-aligned with it.
        cmdHilfeAbbruch.Left = txtHilfe.Location.X - cmdHilfeAbbruch.Width
        cmdHilfeAbbruch.Top = txtHilfe.Top

        txtHilfe.Visible = True
        cmdHilfeAbbruch.Visible = True

        ' Brings both controls in front of the grid they overlap.
        txtHilfe.BringToFront()
        cmdHilfeAbbruch.BringToFront()

    End Sub
    ''' <summary>
    ''' Called on every text change and after the editor closes, so each change to the formula is
    ''' saved to the database before it is previewed.
    ''' </summary>
    Public Sub SetVorschauArtikUebernehmen()

        Dim strText As String = txtArtikUebernehmen.Text

        ' A disabled text box means no preview context: a placeholder is shown, and nothing is
        ' saved or evaluated.
        If Not txtArtikUebernehmen.Enabled Then
            lblArtikUebernehmenVorschau.Text = "<Vorschau öffnen>"
            lblArtikUebernehmenVorschau.Style.BackColor = Color.LightGray
            Exit Sub
        End If

        Try

            ' The identifiers used in the formula are stored with it in the one row whose feldname
            ' is 'artikzubehoeruebernehmen'. Single quotes are doubled so both values fit inside
            ' the SQL string literals.
            Dim strIIDs As String = LL_Get_UsedIdentifierslist(strText)
            Dim strSQL As String = "update Feldzuweisungen set Feldzuweisung='" & Replacestr(strText, "'", "''") & "', UsedIdentifiers='" & Replacestr(strIIDs, "'", "''") & "' where Feldzuweisungen.feldname='artikzubehoeruebernehmen';"
            FBExecuteSQLNonQuery(strSQL, FB_CON_LieferantTabelle, "")

        Catch ex As Exception
            ' A failed save is only logged. The evaluation below still runs.
            Meldung = ex.Message
            Protokoll.WriteErrorEntry("SetVorschauArtikelUebernehmen:" & Meldung)
        End Try

        'Jetzt die EvaluateExpression-Shadow Funktion aufrufen
        Try
            ' "¶" in the result is turned into line breaks. Any successful evaluation is marked
            ' green, including results that are not Boolean.
            lblArtikUebernehmenVorschau.Text = Replacestr(CStr(LL.EvaluateExpression(strText, False)), "¶", vbNewLine)
            lblArtikUebernehmenVorschau.Style.BackColor = Color.LightGreen
            ' Boolean results get an explanatory suffix, compared case-insensitively. For example,
            ' a result of True shows "True (Artikel wird übernommen - Formel korrekt)". Any other
            ' result is shown as it is.
            If lblArtikUebernehmenVorschau.Text.ToUpper = "TRUE" Then lblArtikUebernehmenVorschau.Text += " (Artikel wird übernommen - Formel korrekt)"
            If lblArtikUebernehmenVorschau.Text.ToUpper = "FALSE" Then lblArtikUebernehmenVorschau.Text += " (Artikel wird nicht übernommen - Formel korrekt)"
        Catch ex As Exception
            ' Any exception during evaluation replaces the preview with an error text on a pink
            ' background.
            lblArtikUebernehmenVorschau.Text = "Fehler beim Versuch festzustellen, ob Artikel übernommen werden soll."
            lblArtikUebernehmenVorschau.Style.BackColor = Color.Pink
        End Try

    End Sub
    ''' <summary>
    ''' Each keystroke triggers a database write and a new evaluation.
    ''' </summary>
    Private Sub TxtArtikUebernehmen_TextChanged(sender As Object, e As EventArgs) Handles txtArtikUebernehmen.TextChanged
        SetVorschauArtikUebernehmen()
    End Sub

    Private Sub CmdRelations_Click(sender As Object, e As EventArgs) Handles cmdRelations.Click


        Dim strSQL As String
        Dim strLink As String

        ' The current field name selects the lookup query. Fields not listed here leave the
        ' handler without doing anything. Supplier and customer-group lookups read only some
        ' columns.
        Select Case lblFeldname.Text.ToUpper

            Case "TAXID"
                strSQL = "Select * from s_core_tax;"
                strLink = "s_core_tax"
            Case "PRICEGROUPID"
                strSQL = "Select * from s_core_pricegroups;"
                strLink = "s_core_pricegroups"
            Case "UNITID"
                strSQL = "Select * from s_core_units;"
                strLink = "s_core_units"
            Case "SUPPLIERID"
                strSQL = "Select id,name from s_articles_supplier;"
                strLink = "s_articles_supplier"
            Case "SCSW_KDGRPAUSSCHLIESSEN"
                strSQL = "Select groupkey from s_core_customergroups;"
                strLink = "s_core_customergroups"
            Case Else
                Exit Sub
        End Select

        ' An open relations window is closed before the dataset is refilled for the new query.
        If frmRelationen.Visible = True Then frmRelationen.Close()

        'Dataadapter füllen und Tabelle laden
        MySQLFillDataset("Relationen", MysqldataAdapter_Relationen, "", strSQL, "")

        'Gelesene Anzahl-Zeilen im Dataset prüfen
        If MySQLDataset.Tables("Relationen").Rows.Count = 0 Then
            ' With no rows, only a message appears. A relations window that was open before has
            ' already been closed.
            MessageBox.Show("Kann keine Einträge finden.")
            Exit Sub
        End If

        ' The window is shown first, then placed at the main form's left edge, 100 below its top,
        ' and titled with the looked-up table name.
        frmRelationen.Show()
        Try
            frmRelationen.Left = frmHauptform.Left
            frmRelationen.Top = frmHauptform.Top + 100

            If strLink.Length > 0 Then
                frmRelationen.Text = strLink
            End If
        Catch ex As Exception
        End Try


    End Sub

End Class
