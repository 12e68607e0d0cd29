' This form logic lets the user assign a formula to each target field in a supplier field grid and
' see a live preview of that formula. The preview is evaluated against the row currently selected
' in the preview form. Feldzuweisung_Textchange is the core routine: it saves the assignment,
' stores the identifiers the formula uses in the Feldzuweisungen table, evaluates the formula
' through LL19.LL, and colours the preview label by the result. CmdCheckAllForErrors_Click sets
' the shared LupenFeldercheck flag so that routine skips saving, clicks through every grid row,
' and collects fields whose preview ends up pink. The other handlers load the price list that
' opens the preview, pick a local source file, show relation and helper buttons by field name, and
' insert a unit formula template.
Imports System.Data.SqlClient
Imports LumenWorks.Framework.IO.Csv
Imports System.ComponentModel.TypeConverter
Partial Public Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the preview for the selected grid row, in this order: it needs a row, then an
    ''' open preview form, then a loaded target field ID. When the preview form is closed, the
    ''' preview is hidden and cmdLL_FX is disabled. When the ID label is empty or still shows its
    ''' "ID" placeholder, a pink notice is shown. Only after these checks does it save and evaluate.
    ''' </summary>
    Public Sub Feldzuweisung_Textchange()
        If IsNothing(DGVFelder.CurrentRow) Then Exit Sub
        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.Style.BackColor = Color.LightPink
            lblVorschau.Visible = False
            lblVorschau_Hinweis.Visible = False
            cmdLL_FX.Enabled = False
            Exit Sub
        End If
        cmdLL_FX.Enabled = True
        lblVorschau.Visible = True
        lblVorschau_Hinweis.Visible = True
        '---------------------
        If lblID.Text = "" Or lblID.Text = "ID" Then
            lblVorschau.Text = "<KEIN ZIELFELD AUSGEWÄHLT>"
            lblVorschau.Style.BackColor = Color.LightPink
            cmdLL_FX.Enabled = False
            Exit Sub
        Else
            ' Saving is skipped while LupenFeldercheck is True, so the bulk check in
            ' CmdCheckAllForErrors_Click only evaluates and does not write assignments back.
            If Not LupenFeldercheck Then FeldzuweisungSpeichern()
        End If
        ' The preview row comes from FrmVorschau. If it is Nothing, nothing below runs and the
        ' label keeps the text and colour it already had.
        LL19.LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow

        If Not IsNothing(LL19.LL_CurrentDataRow) Then
            txtFeldzuweisung.BackColor = Color.LightGreen
            lblVorschau.Style.BackColor = Color.White

            Dim FeldzuweisungText As String = txtFeldzuweisung.Text

            Dim FeldBezeichnung As String = lblFeldname.Text


            ' Defines the LL variables and fields for the current field before evaluation.
            ' FieldsExist then tells EvaluateExpression whether any fields were defined.
            LL_DefineVars_and_fields(True, lblFeldname.Text)
            Dim FieldsExist As Boolean
            If LL19.LL.Fields.Count > 0 Then FieldsExist = True Else FieldsExist = False

            Dim errormessage As String = ""
            ' An empty formula clears UsedIdentifiers for this ID and blanks the preview, without
            ' evaluating anything.
            If FeldzuweisungText.Trim = "" Then
                lblVorschau.Text = ""
                Try
                    FBExecuteSQLNonQuery("Update Feldzuweisungen set UsedIdentifiers='' where ID=" & lblID.Text & ";", FB_CON_LieferantTabelle, errormessage)
                Catch ex As Exception

                End Try
            Else
                Try
                    ' Single quotes in the identifier list are doubled so the list stays a valid
                    ' SQL string literal. The evaluated result has each "¶" turned into a line
                    ' break for display. If the update or the evaluation throws, the label gets a
                    ' "FEHLER:" text, which is logged and later turns the label pink.
                    FBExecuteSQLNonQuery("Update Feldzuweisungen set UsedIdentifiers='" & Replace(LL19.LL_Get_UsedIdentifierslist(FeldzuweisungText), "'", "''") & "' where ID=" & lblID.Text & ";", FB_CON_LieferantTabelle, errormessage)
                    lblVorschau.Text = Replacestr(LL19.LL.EvaluateExpression(FeldzuweisungText, FieldsExist), "¶", vbNewLine)
                Catch ex As Exception
                    Meldung = "FEHLER:" & ex.Message
                    lblVorschau.Text = Meldung
                    Protokoll.WriteErrorEntry("Lieferantenfelder Feldzuweisung_Textchange:" & Meldung)
                End Try
            End If

            ' A mandatory field whose preview is blank becomes an error text, so it is coloured
            ' pink below and is counted by the bulk check.
            If Ist_Pflichtfeld And lblVorschau.Text.Trim = "" Then lblVorschau.Text = "FEHLER: Pflichtfeld nicht gefüllt"

            ' The colour depends only on the "FEHLER" prefix. CmdCheckAllForErrors_Click reads
            ' this colour to decide which fields have errors.
            If lblVorschau.Text.StartsWith("FEHLER") Then lblVorschau.Style.BackColor = Color.LightPink Else lblVorschau.Style.BackColor = Color.LightGreen

            ' Feldlänge checken und Maximallänge anzeigen
            If Val(lblFeldlaenge.Text) > 0 And lblFeldtyp.Text = "STRING" Then
                ' Only STRING fields with a positive length are checked; a non-numeric length
                ' gives Val 0 and skips the check. For example, with length 10 a 16-character
                ' preview turns pink and gets a hint containing LEFT$(xxx,10). The hint is
                ' appended, so the text need not start with "FEHLER", but the label stays pink.
                If lblVorschau.Text.Length > Val(lblFeldlaenge.Text) Then
                    lblVorschau.Style.BackColor = Color.LightPink
                    lblVorschau.Text &= "    !! [FELD ZU LANG - evtl. mit LEFT$(xxx," & lblFeldlaenge.Text & ") arbeiten.]"
                End If
            End If

            Try
                SetVorschauArtikUebernehmen()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub CmdFeldlisteAktualisieren_Click(sender As Object, e As EventArgs) Handles cmdFeldlisteAktualisieren.Click
        ' Asks first, with No as the default button. It then rebuilds the field list for the three
        ' article tables and, on success, reloads the grid.
        If MessageBox.Show("Soll die Feldliste aktualisiert werden?", "Feldliste aktualisieren?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim list As New List(Of String)
        list.Clear()
        list.Add("s_articles")
        list.Add("s_articles_details")
        list.Add("s_articles_attributes")
        If Feldzuweisungsliste_SW_aktualisieren(list) Then
            Call DGVFuellen() 'Offensichtlich tut er da nicht zuende - also dafür sorgen dass er das tut
            ' The cursor is reset only when the refresh succeeded.
            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables all field-editing controls together, so the grid and the formula box are
    ''' never in different states.
    ''' </summary>
    Public Sub Felddarstellung(ByVal WirdDargestellt As Boolean)
        DGVFelder.Enabled = WirdDargestellt
        chkInaktiv.Enabled = WirdDargestellt
        chkFeldNoUpdate.Enabled = WirdDargestellt
        chkUnterschied.Enabled = WirdDargestellt
        cmdLL_FX.Enabled = WirdDargestellt
        lblVorschau.Enabled = WirdDargestellt
        txtFeldzuweisung.Enabled = WirdDargestellt
        cmdFeldlisteAktualisieren.Enabled = WirdDargestellt
    End Sub
    ''' <summary>
    ''' Requires the preview form to be visible, because every evaluation needs its current row.
    ''' Each grid row is scrolled to, selected and passed to DgvFelder_CellClick as if clicked on
    ''' column 1. Afterwards the summary adds warnings about the Unterschied flag and the two
    ''' 'active' fields.
    ''' </summary>
    Private Sub CmdCheckAllForErrors_Click(sender As Object, e As EventArgs) Handles cmdCheckAllForErrors.Click
        Dim listErrors As New List(Of String)
        listErrors.Clear()
        If Not FrmVorschau.Visible Then
            MessageBox.Show("Kein gültiger Artikel ausgewählt - die Prüfung kann nicht erfolgen. Bitte Vorschau öffnen und einen Artikel markieren.")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' Set before the loop and reset after the Try block, so the flag is cleared even if the
        ' loop is aborted by an exception.
        LupenFeldercheck = True
        Try
            'Jede Zeile des Grids durchgehen und aktualisieren
            For i = 0 To DGVFelder.Rows.Count - 1
                DGVFelder.ScrollToRow(i)
                DGVFelder.Rows(i).Cells(1).Selected = True
                DgvFelder_CellClick(DGVFelder, New PureComponents.EntrySet.Lists.LightGrid.CellClickEventArgs(DGVFelder.Rows(i).Cells(1)))
                DGVFelder.Refresh()
                ' The preview colour is read after each click and refresh.
                ' Feldzuweisung_Textchange sets pink for errors, empty mandatory fields and
                ' overlong strings. Each field name is added only once.
                If lblVorschau.Style.BackColor = Color.LightPink Then
                    If Not listErrors.Contains(lblFeldname.Text) Then
                        listErrors.Add(lblFeldname.Text)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        LupenFeldercheck = False
        Cursor.Current = Cursors.Default
        If listErrors.Count = 0 Then
            Meldung = "Alle Felder konnten zugewiesen werden."
        Else
            ' Error names are sorted alphabetically, one per line in the message.
            listErrors.Sort()
            Meldung = "Folgende Felder enthalten Fehler:" & vbNewLine
            For Each FName As String In listErrors
                Meldung &= FName & vbNewLine
            Next
        End If

        ' Warns when no row has unterschied equal to 'TRUE', compared case-insensitively through
        ' upper().
        If FBGetIntegerVALUE("SELECT COUNT(*) AS ANZ FROM feldzuweisungen where upper(unterschied)='TRUE';", FB_CON_LieferantTabelle) = 0 Then
            Meldung &= vbNewLine & "!! Bei keinem Feld ist der Haken gesetzt, dass es auf Unterschiede geprüft werden soll !!" & vbNewLine
        End If

        'Prüfen, ob 'active' ein Zuweisungsfeld hat
        Dim activeArticle As String = FBGetOneStringValue("Select Feldzuweisung from Feldzuweisungen where Feldname='active' and zieltabelle='s_articles';", "", FB_CON_LieferantTabelle)
        Dim activeDetails As String = FBGetOneStringValue("Select Feldzuweisung from Feldzuweisungen where Feldname='active' and zieltabelle='s_articles_details';", "", FB_CON_LieferantTabelle)

        ' Both 'active' formulas, for s_articles and s_articles_details, must be non-blank. A
        ' missing row returns the default "", so it counts as blank too.
        If activeArticle.Trim = "" Or activeDetails.Trim = "" Then
            Meldung &= vbNewLine & "!! Beide 'active' Felder müssen eine Zuweisung haben - im Zweifelsfall 1 hinterlegen !!"
        End If

        MessageBox.Show(Meldung)

    End Sub

    Private Sub DGVFelder_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGVFelder.MouseWheel
        ' The helper returns the row to move to, or a negative value when nothing should change.
        ' The new row is then handled exactly like a clicked cell.
        Dim rowindex As Integer = PureLightGridMouseScroll(e, DGVFelder)
        If rowindex < 0 Then Exit Sub
        DgvFelder_CellClick(DGVFelder, New PureComponents.EntrySet.Lists.LightGrid.CellClickEventArgs(DGVFelder.Rows(rowindex).Cells(1)))
        DGVFelder.Refresh()
    End Sub

    Private Sub Chkinaktiv_LostFocus(sender As Object, e As EventArgs) Handles chkInaktiv.LostFocus
        ' Each of the three checkboxes saves the current assignment when it loses focus.
        FeldzuweisungSpeichern()
    End Sub

    Private Sub ChkFeldNoUpdate_LostFocus(sender As Object, e As EventArgs) Handles chkFeldNoUpdate.LostFocus
        FeldzuweisungSpeichern()
    End Sub

    Private Sub ChkUnterschied_LostFocus(sender As Object, e As EventArgs) Handles chkUnterschied.LostFocus
        FeldzuweisungSpeichern()
    End Sub
    Private Sub CmdLokaldateiFelder_Click(sender As Object, e As EventArgs) Handles cmdLokaldateiFelder.Click
        ' The extension of the current path decides which file type is listed first in the filter
        ' and which default extension is used.
        Dim oDialog As New OpenFileDialog

        Cursor.Current = Cursors.WaitCursor

        Dim Endung As String = ""
        Try
            Endung = IO.Path.GetExtension(txtLokaldateiFelder.Text).ToUpper
        Catch ex As Exception
            ' "CSV" here has no leading dot, so it falls to Case Else below: CSV first, with
            ' DefaultExt "*.*".
            Endung = "CSV"
        End Try

        Try
            Select Case Endung
                Case ".DBF"
                    oDialog.Filter = "DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".dbf"
                Case ".CSV"
                    oDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".csv"
                Case ".TXT"
                    oDialog.Filter = "TXT Dateien (.txt)|*.txt|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".txt"
                Case ".XLS"
                    oDialog.Filter = "XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".xls"
                Case ".XLSX"
                    oDialog.Filter = "XLSX Dateien (.xlsx)|*.xlsx|XLS Dateien (.xls)|*.xls|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".xlsx"
                Case ".MDB"
                    oDialog.Filter = "MDB Dateien (.mdb)|*.mdb|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = ".mdb"
                Case Else
                    oDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    oDialog.DefaultExt = "*.*"
            End Select
        Catch ex As Exception
            oDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
            oDialog.DefaultExt = ".csv"
        End Try

        ' Uses the folder of an existing file. Otherwise it takes the text up to the last
        ' backslash, so a missing "D:\Listen\neu.csv" opens "D:\Listen\". Text without a backslash
        ' gives an empty directory.
        If IO.File.Exists(txtLokaldateiFelder.Text) Then
            oDialog.InitialDirectory = IO.Path.GetDirectoryName(txtLokaldateiFelder.Text)
        Else
            Try
                oDialog.InitialDirectory = Strings.Left(txtLokaldateiFelder.Text, InStrRev(txtLokaldateiFelder.Text, "\"))
            Catch ex As Exception
                oDialog.InitialDirectory = "C:\"
            End Try
        End If
        oDialog.Multiselect = False

        Cursor.Current = Cursors.Default

        Dim result As DialogResult = oDialog.ShowDialog()

        If result = DialogResult.OK Then
            txtLokaldateiFelder.Text = oDialog.FileName
            ' Bei OK den Typ der Datei ermitteln und das Combo diesem bei Bedarf setzen
            ComboLokaldateiFelderTyp.Text = Replace(IO.Path.GetExtension(oDialog.FileName).ToUpper, ".", "")
            Dateitypfelder_aktivieren(Me)
        End If
    End Sub
    Private Sub CmdPreislisteVorschau_Click(sender As Object, e As EventArgs) Handles cmdPreislisteVorschau.Click
        ' Closes any open preview and writes the form fields to LIEFPARAMETER before reading the
        ' source file. Only a successful read enables the preview controls, shows FrmVorschau and
        ' recomputes the current field.
        If FrmVorschau.Visible Then FrmVorschau.Close()
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        ' Einlesen muss hier gestartet werden, um Vorschau zu füllen
        Dim DateiEingelesen As Boolean = Dateieinlesen(GetQuelldateiCSVIWerte("FELDER", "LIEFERANT"))

        'HIER WERDEN DIE TESTWERTE EINGETRAGEN
        If DateiEingelesen Then
            Cursor.Current = Cursors.Default
            lblVorschau.Text = ""
            lblVorschau.Visible = True
            lblVorschau_Hinweis.Visible = True
            cmdLL_FX.Enabled = True
            cmdArtikUebernehmen.Enabled = True
            txtArtikUebernehmen.Enabled = True
            ' A blank txtArtikUebernehmen defaults to the text "True".
            If txtArtikUebernehmen.Text.Trim = "" Then txtArtikUebernehmen.Text = "True"
            FrmVorschau.Show()
            Call Feldzuweisung_Textchange()
            Call SetVorschauArtikUebernehmen()
        End If
        Cursor.Current = Cursors.Default

        ' Drop auf Feldzuweisung
    End Sub
    Private Sub TxtFeldzuweisung_DragOver(sender As Object, e As DragEventArgs) Handles txtFeldzuweisung.DragOver
        ' Only text drags are accepted. The caret moves to the character under the mouse with no
        ' selection, so the dropped text is inserted there.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = e.AllowedEffect
            ' Textcursor auf die Drophöhe bringen und text anzeigen
            txtFeldzuweisung.Select(TextBoxCursorPos(txtFeldzuweisung, e.X, e.Y), 0)
            txtFeldzuweisung.SelectionLength = 0
            txtFeldzuweisung.Focus()
        End If
    End Sub

    Private Sub ComboLokaldateiFelderTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLokaldateiFelderTyp.SelectedIndexChanged
        Dateitypfelder_aktivieren(Me)
    End Sub

    Private Sub CmdMagicButton_Click(sender As Object, e As EventArgs) Handles cmdMagicButton.Click
        ' Acts only for UNITID. It builds a help text and a nested IF template from s_core_units
        ' and puts both into the formula box.
        Dim FeldFormel As String = ""
        Dim Abfrage As String
        Dim WennEinheitSonst As String = ""
        Dim Anzahl As Integer = 0
        Dim i As Integer

        Select Case lblFeldname.Text.ToUpper
            Case "UNITID"
                Meldung = "Soll die Einheiten in der Formel gefüllt werden? Die Zuweisung muss dann noch manuell erfolgen."
                If MessageBox.Show(Meldung, "Automatisch setzen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                Select Case lblFeldname.Text.ToUpper
                    Case "UNITID"
                        FeldFormel = "Hier geht es um die Referenzeinheit - nicht die eigentliche Einheit des Artikels: " & vbNewLine ' ACHTUNG hier ist ein Leerzeichen enthalten, so ist es richtig, den 2. Test dann einfach rausnehmen!
                        FeldFormel &= "also die Bezeichnung 'Liter' bei der Inhaltsangabe einer Flasche" & vbNewLine
                        FeldFormel &= "Es muss eine IF Abfrage zusammengestellt werden ähnlich wie folgt:" & vbNewLine
                        FeldFormel &= "IF(<Spalte der Referenzeinheit>=" & Chr(34) & "Paar" & Chr(34) & ",Einheit:Paar," & vbNewLine
                        FeldFormel &= "IF(<Spalte der Referenzeinheit>=" & Chr(34) & "Flasche" & Chr(34) & ",Einheit:Flasche," & vbNewLine
                        FeldFormel &= "Einheit:Stueck" & vbNewLine
                        FeldFormel &= "))" & vbNewLine
                        FeldFormel &= "Also immer eine IF Abfrage mit einer Zieleinheit, am Ende eine Standard-Einheit, die verwendet wird, wenn keine Einheit zugewiesen werden kann." & vbNewLine
                        FeldFormel &= "Hier noch Ergänzen:" & vbNewLine
                        Abfrage = "Select id,description from s_core_units order by id;"
                        MySQLFillDataset("scoreunits", mysqlDataAdapter_scoreunits, "", Abfrage, "")

                        For Each g As DataRow In MySQLDataset.Tables("scoreunits").Rows
                            Anzahl += 1
                            ' The first unit read becomes the fallback at the end of the IF chain.
                            ' Dots in unit names are replaced with underscores.
                            If WennEinheitSonst = "" Then WennEinheitSonst = "Einheit:" & Replace(StringNOTDBNull(g.Item("description"), ""), ".", "_")


                            Try
                                ' The compared value is uppercased, the target unit is not. For
                                ' example, units "Liter" and "Stk." give
                                ' IF(...="LITER",Einheit:Liter, and IF(...="STK_",Einheit:Stk_,
                                ' with Einheit:Liter as the default.
                                FeldFormel &= vbNewLine & "IF(<Spalte der Referenzeinheit>=" & Chr(34) & Replace(StringNOTDBNull(g.Item("description"), ""), ".", "_").ToUpper & Chr(34) & ",Einheit:" & Replace(StringNOTDBNull(g.Item("description"), ""), ".", "_") & ","
                            Catch ex As Exception
                                Meldung = "Fehler bei FeldFormel: " & ex.Message
                                Protokoll.WriteErrorEntry(Meldung)
                            End Try


                        Next

                        If Anzahl > 0 Then
                            FeldFormel &= vbNewLine & WennEinheitSonst & vbNewLine
                            ' One ")" is added per unit, so every IF opened in the loop is closed;
                            ' two units give "))".
                            For i = 1 To Anzahl
                                FeldFormel &= ")"
                            Next
                        End If

                        Try
                            FeldFormel &= vbNewLine & vbNewLine & "Da der Wert aus einem beliebigen Feld kommen kann, kann hier keine Vorgabe gemacht werden."
                        Catch ex As Exception

                        End Try
                        FeldFormel &= vbNewLine
                        FeldFormel &= "Der gesamte Hinweis-Zusatztext darf in der Feldformel natürlich nicht drin stehen und muss wieder entfernt werden - er dient nur als Hilfestellung. Die Funktion muss direkt mit " & Chr(34) & "IF" & Chr(34) & " abfangen und mit " & Chr(34) & ")" & Chr(34) & " aufhören. Jede Klammer, die geöffnet wird muss auch geschlossen werden!"
                End Select

                If FeldFormel.Length > 0 Then
                    txtFeldzuweisung.Text = FeldFormel
                    txtFeldzuweisung.Focus()
                    ' F2 is sent to the formula box, which has just received focus.
                    SendKeys.Send("{F2}")
                End If
        End Select
    End Sub
    Private Sub LblFeldname_TextChanged(sender As Object, e As EventArgs) Handles lblFeldname.TextChanged
        ' Any change of the field name re-applies the button and checkbox rules below.
        CMDRelationCheck()
    End Sub
    Public Sub CMDRelationCheck()
        ' chkUnterschied is re-enabled first, so only ORDERNUMBER and SLF_ fields end up locked.
        ' Known ID fields show cmdRelations with a matching caption. For any other field the
        ' button is hidden and an open FrmRelationen is hidden too.
        chkUnterschied.Enabled = True
        Select Case lblFeldname.Text.ToUpper
            Case "TAXID"
                cmdRelations.Text = "mögliche Steuersätze"
                cmdRelations.Visible = True
            Case "SUPPLIERID"
                cmdRelations.Text = "mögliche Hersteller-ID's"
                cmdRelations.Visible = True
            Case "PRICEGROUPID"
                cmdRelations.Text = "mögliche Preisgruppen"
                cmdRelations.Visible = True
            Case "UNITID"
                cmdRelations.Text = "mögliche Einheiten"
                cmdRelations.Visible = True
            Case "SCSW_KDGRPAUSSCHLIESSEN"
                cmdRelations.Text = "mögliche Kundengruppen"
                cmdRelations.Visible = True
            Case "ORDERNUMBER"
                ' ORDERNUMBER is never checked for differences: the box is cleared and locked.
                chkUnterschied.Checked = False
                chkUnterschied.Enabled = False
                cmdRelations.Visible = False
                If FrmRelationen.Visible Then
                    FrmRelationen.Hide()
                End If
            Case Else
                cmdRelations.Visible = False
                If FrmRelationen.Visible Then
                    FrmRelationen.Hide()
                End If
        End Select
        If lblFeldname.Text.ToUpper.StartsWith("SLF_") Then
            'wird bei SLF Feldern auf unterschied-prüfung = NEIN gesetzt
            chkUnterschied.Checked = False
            chkUnterschied.Enabled = False
        End If

        ' The magic template button is shown only for UNITID, the only case CmdMagicButton_Click
        ' handles.
        Select Case lblFeldname.Text.ToUpper
            Case "UNITID"
                cmdMagicButton.Visible = True
            Case Else
                cmdMagicButton.Visible = False
        End Select
    End Sub
End Class
