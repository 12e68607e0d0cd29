' Configures how accessory data is taken from a supplier source file: the user chooses the local
' file and its type, and edits two mapping expressions, one for the main article number and one
' for the accessory article number. On load, the form restores its fields from LIEFPARAMETER,
' wires handlers to every control whose name starts with TXTZUB, and reads the two mappings from
' Feldzuweisungen for the target table s_articles_relationships. The preview window opened by the
' preview button supplies the current data row. The light-green text box is then evaluated as an
' LL19 expression against that row and shown in lblVorschau. Mapping texts are written back to
' Feldzuweisungen when a box loses focus and again when the form closes.
Imports PureComponents.EntrySet
Imports System.Data.OleDb
Imports System.IO
Imports Chilkat
Imports LumenWorks.Framework.IO.Csv
Imports FirebirdSql.Data.FirebirdClient

Public Class FrmEinstLiefZubehoer

    ''' <summary>
    ''' The box whose text is evaluated for the preview and opened in the formula editor. Load sets
    ''' it to txtZubHauptartNr, so it is never Nothing when the double-click handler resets its
    ''' colour.
    ''' </summary>
    Private MarkierteTextbox As TextBox

    ''' <summary>
    ''' Saves the form fields first, then the two mapping texts, so closing keeps both settings even
    ''' if a box never lost focus.
    ''' </summary>
    Private Sub FrmEinstLiefZubehoer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Formularfelder speichern
        Call Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        Call FelderSpeichern()
        ' Vorschau schließen ... 
        ' verursacht Fehler, wenn Tabellenfenster bereits geschlossen ...
        If FrmVorschau.Visible Then
            ' The preview window may already be closed or disposed here, so any error from Close
            ' is swallowed.
            Try
                FrmVorschau.Close()
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The handlers are attached only after Pure_Formularfelder_Laden has filled the fields, so
    ''' restoring values does not trigger the TXTZUB handlers.
    ''' </summary>
    Private Sub FrmEinstLiefZubehoer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Call Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        Call CSVDateicombo_setzen(Me)
        ' The default box is not coloured green here, so typing does not evaluate anything until
        ' the user double-clicks a box.
        MarkierteTextbox = Me.txtZubHauptartNr
        ' Each of these handlers casts sender to TextBox, so every control named TXTZUB... is
        ' expected to be a TextBox.
        For Each ctl In AllControls(Me)
            If ctl.Name.ToUpper.StartsWith("TXTZUB") Then
                AddHandler ctl.DragDrop, AddressOf ZubDRAGDROP
                AddHandler ctl.DragOver, AddressOf ZubDRAGOVER
                AddHandler ctl.MouseDoubleClick, AddressOf ZubMouseDoubleClick
                AddHandler ctl.TextChanged, AddressOf ZubTextchanged
                AddHandler ctl.KeyDown, AddressOf Pure_FeldKeyDown
                ' On losing focus, the box's text is written to Feldzuweisungen at once.
                AddHandler ctl.LostFocus, AddressOf Zublostfocus
            End If
        Next ctl
        Meldung = "Hilfe:" & vbCrLf
        Meldung += "Ein Doppelclick ändert das Quell-Feld für die Vorschau." & vbCrLf
        Meldung += "Die Artikelnummer darf in der Liste der Zubehörteile nicht aus mehreren Feldern zusammengesetzt sein !"
        Me.lblHilfe.Text = Meldung

        Protokoll.WriteEntry("Modul Zubehör wurde aufgerufen", 999)

        ' Felderladen sets the mapping texts while the handlers are already attached.
        ' ZubTextchanged ignores them because neither box is green yet.
        Call Felderladen()
        ' CheckZubehoer runs after loading so the enabled state matches the restored
        ' chkNoAbgleichZub value.
        Call CheckZubehoer()

        Meldung = "Vorschau" & vbCrLf & vbCrLf
        Me.lblVorschauLabel.Text = Meldung
        ' Stays disabled until TXTLTabellenfeld_Textchange finds a preview row.
        Me.cmdFX_LL.Enabled = False

        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens a file dialog whose filter list starts with the type of the current file, so the
    ''' dialog shows that type first.
    ''' </summary>
    Private Sub CmdLokaldateiZubehoer_Click(sender As System.Object, e As System.EventArgs) Handles cmdLokaldateiZubehoer.Click
        Dim myOpenFileDialogDBF As New OpenFileDialog()
        Dim sFilter As String
        Dim myExtension As String

        Cursor.Current = Cursors.WaitCursor
        myExtension = ""
        sFilter = ""
        Try
            ' For example, "C:\daten\liste.xlsx" gives ".XLSX". A path without an extension gives
            ' "". The fallback "CSV" has no dot, so both of these cases land in Case Else.
            myExtension = Path.GetExtension(Me.txtLokaldateiZub.Text).ToUpper
        Catch ex As Exception
            ' keine Extension !! Setzen wir auf CSV-Datei
            myExtension = "CSV"
        End Try
        Try
            Select Case myExtension
                Case ".DBF"
                    sFilter = "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".dbf"
                Case ".CSV"
                    sFilter = "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".csv"
                Case ".TXT"
                    sFilter = "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".txt"
                Case ".XLS"
                    sFilter = "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".xls"
                Case ".XLSX"
                    sFilter = "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".xlsx"
                Case ".MDB"
                    sFilter = "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = ".mdb"
                ' Covers no extension, unknown extensions and the fallback above. CSV is listed
                ' first here.
                Case Else
                    sFilter = "CSV Dateien (.csv)|*.csv"
                    sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
                    sFilter += "|" & "TXT Dateien (.txt)|*.txt"
                    sFilter += "|" & "XLS Dateien (.xls)|*.xls"
                    sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
                    sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
                    sFilter += "|" & "Alle Dateien (*.*)|*.*"
                    myOpenFileDialogDBF.Filter = sFilter
                    myOpenFileDialogDBF.DefaultExt = "*.*"
            End Select
        Catch ex As Exception
            ' Used only if building the filter throws. The list matches Case Else, with .csv as
            ' the default extension.
            sFilter = "CSV Dateien (.csv)|*.csv"
            sFilter += "|" & "DBF Dateien (.dbf)|*.dbf"
            sFilter += "|" & "TXT Dateien (.txt)|*.txt"
            sFilter += "|" & "XLS Dateien (.xls)|*.xls"
            sFilter += "|" & "XLSX Dateien (.xlsx)|*.xlsx"
            sFilter += "|" & "MDB Dateien (.mdb)|*.mdb"
            sFilter += "|" & "Alle Dateien (*.*)|*.*"
            myOpenFileDialogDBF.Filter = sFilter
            myOpenFileDialogDBF.DefaultExt = ".csv"
        End Try
        ' Go to the current dbf-file folder or a default one ...
        If System.IO.File.Exists(Me.txtLokaldateiZub.Text) Then
            myOpenFileDialogDBF.InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtLokaldateiZub.Text)
        Else
            Try
                ' Wenn nur ein Pfad vorhanden ist, 
                myOpenFileDialogDBF.InitialDirectory = Strings.Left(Me.txtLokaldateiZub.Text, InStrRev(Me.txtLokaldateiZub.Text, "\"))
            Catch ex As Exception
                myOpenFileDialogDBF.InitialDirectory = "C:\"
            End Try
        End If

        myOpenFileDialogDBF.Multiselect = False

        Cursor.Current = Cursors.Default
        ' The chosen path replaces the text, and the file type combo is derived from its
        ' extension.
        If myOpenFileDialogDBF.ShowDialog() = DialogResult.OK Then
            Me.txtLokaldateiZub.Text = myOpenFileDialogDBF.FileName
            Try
                ' ".XLSX" becomes "XLSX" after the dot is stripped, then "xlsx" in the combo. An
                ' unknown extension such as ".dat" sets "csv".
                myExtension = Path.GetExtension(Me.txtLokaldateiZub.Text).ToUpper
                If Strings.Left(myExtension, 1) = "." Then
                    myExtension = Mid(myExtension, 2)
                End If
                Select Case myExtension.ToLower
                    Case "mdb", "csv", "dbf", "txt", "xls", "xlsx"
                        Me.ComboLokaldateiZubTyp.Text = myExtension.ToLower
                    Case Else
                        Me.ComboLokaldateiZubTyp.Text = "csv"
                End Select
            Catch ex As Exception
                ' ExtensionFehler - nimmt das vorgegebene Format
            End Try


            ' Nehmen wir gleich die Formateinstellungen vor
            Call Dateitypfelder_aktivieren(Me)


        End If

    End Sub

    ''' <summary>
    ''' Re-applies the enabled state of the format fields for the selected file type.
    ''' </summary>
    Private Sub ComboLokaldateiZubTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboLokaldateiZubTyp.SelectedIndexChanged
        Call Dateitypfelder_aktivieren(Me)

    End Sub

    ''' <summary>
    ''' When unchecked, CheckZubehoer re-enables the controls and calls Dateitypfelder_aktivieren
    ''' again. The later call decides the final state.
    ''' </summary>
    Private Sub ChkNoAbgleichZub_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNoAbgleichZub.CheckedChanged
        ' Grundsätzlich KEINE Zubehördaten übernehen
        ' alle Zubehörfelder deaktivieren, wenn dieser Haken gesetzt ist ...

        Call Dateitypfelder_aktivieren(Me)

        Call CheckZubehoer()
        ' Vorschau schließen ... 
        ' verursacht Fehler - Forms ist nicht korrekt
        If chkNoAbgleichZub.Checked = True And FrmVorschau.Visible Then FrmVorschau.Close()

    End Sub
    ''' <summary>
    ''' While the checkbox is set, every TXT, COMBO, CMD and CHK control except chkNoAbgleichZub
    ''' itself is disabled, so the user can still clear it.
    ''' </summary>
    Sub CheckZubehoer()
        ' ControlListe mit allen Steuerelementen des Formularinhalt eintragen:
        For Each ctl As Control In AllControls(Me)
            ' Or evaluates all four StartsWith checks. The result is the same as with OrElse.
            If ctl.Name.ToUpper.StartsWith("TXT") Or ctl.Name.ToUpper.StartsWith("COMBO") Or ctl.Name.ToUpper.StartsWith("CMD") Or ctl.Name.ToUpper.StartsWith("CHK") Then
                If ctl.Name.ToUpper = "CHKNOABGLEICHZUB" Then
                Else
                    ctl.Enabled = Not chkNoAbgleichZub.Checked
                End If
            End If
        Next ctl

        ' Dateitypfelder_aktivieren must run after the blanket enable, or the type-specific
        ' disabling would be overwritten.
        If Me.chkNoAbgleichZub.Checked = False Then
            Call Dateitypfelder_aktivieren(Me)

        End If

    End Sub
    ''' <summary>
    ''' Only the marked green box re-evaluates the preview while its text is edited.
    ''' </summary>
    Private Sub ZubTextchanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, TextBox).BackColor = Color.LightGreen Then
            Call TXTLTabellenfeld_Textchange()
        End If

    End Sub
    ''' <summary>
    ''' Accepts only text drags. It moves the caret to the mouse position with no selection, so the
    ''' drop inserts there and replaces nothing.
    ''' </summary>
    Private Sub ZubDRAGOVER(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            'we only support the text format
            e.Effect = e.AllowedEffect
            ' Cursor an Mausposition positionieren und Markierung aufheben
            CType(sender, TextBox).Select(TextBoxCursorPos(CType(sender, TextBox), e.X, e.Y), 0)
            ' Bugfix: immer Focus auf TextBox halten, damit beim Verschieben des Cursors ein Focus aktiv ist 
            '  und der Cursor weiter verschoben werden kann ...
            ' zudem wird die Markierung bei schnellem Mausverschieben nur teilweise aufgehoben ...
            CType(sender, TextBox).SelectionLength = 0
            CType(sender, TextBox).Focus()

        End If

    End Sub
    ''' <summary>
    ''' The previous box is reset to white before the new one turns green, so only one box is
    ''' marked. Double-clicking the marked box again just re-evaluates it.
    ''' </summary>
    Private Sub ZubMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Alten Backcolor aufheben
        MarkierteTextbox.BackColor = Color.White
        CType(sender, TextBox).BackColor = Color.LightGreen
        MarkierteTextbox = CType(sender, TextBox)
        Call TXTLTabellenfeld_Textchange()
    End Sub

    ''' <summary>
    ''' The dropped text goes in at the caret set during DragOver. If the box already holds
    ''' non-blank text, a "+" is put in front: with "ARTNR" and the caret at its end, dropping
    ''' "HERSTELLER" gives "ARTNR+HERSTELLER".
    ''' </summary>
    Private Sub ZubDRAGDROP(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim myText As String

        If e.Data.GetDataPresent(DataFormats.Text) Then
            'First copy the text in the data object, then modify, the return, 
            'update and set the new Data object back to the argument.
            myText = CStr(e.Data.GetData(DataFormats.StringFormat))
            If CType(sender, TextBox).Text.Trim <> "" Then
                myText = "+" & myText
            End If
            'this control transfers the text

            'Finally update the target and set the datatarget back in the argument
            CType(sender, TextBox).SelectedText = myText
        End If

    End Sub
    ''' <summary>
    ''' Evaluates the marked box's expression against the current preview row and shows the result
    ''' or the error in lblVorschau.
    ''' </summary>
    Sub TXTLTabellenfeld_Textchange()
        ' ZEIIGE ERGEBNIS im Label an ...
        Dim retval As String

        Me.lblVorschau.Visible = True
        Me.lblVorschauLabel.Visible = True
        ' Without an open preview window there is no row to evaluate, so the label shows a hint
        ' and the formula button is disabled.
        If FormIsVisible("frmVorschau") = False Then
            Me.lblVorschau.Text = "<KEINE ZUBEHÖRTABELLE GEÖFFNET!>"
            Me.lblVorschau.Visible = True
            Me.lblVorschauLabel.Visible = True
            Me.cmdFX_LL.Enabled = False
            Exit Sub
        Else
            ' Variable liefer vorbelegen
            LL19.LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow()
        End If

        ' With no current row, the method leaves the label and button as they were.
        If IsNothing(LL19.LL_CurrentDataRow) Then
            Exit Sub
        End If
        Me.cmdFX_LL.Enabled = True


        ' LAbel beschriften
        retval = MarkierteTextbox.Text
        If retval = "" Then
            Me.lblVorschau.Text = ""
            Exit Sub
        End If


        ' The variables and fields are defined before evaluation so the expression can refer to
        ' the current row's values.
        Call LL_DefineVars_and_fields(True, "")

        Try
            ' Success turns the label green. Any evaluation error shows its message on a pink
            ' label and skips the visibility lines below.
            Me.lblVorschau.Text = LL19.LL.EvaluateExpression(retval, False)
            Me.lblVorschau.BackColor = Color.LightGreen

        Catch ex As Exception
            Me.lblVorschau.Text = "FEHLER:" & ex.Message
            Me.lblVorschau.BackColor = Color.LightPink
            Exit Sub
        End Try
        Me.lblVorschau.Visible = True
        Me.lblVorschauLabel.Visible = True

    End Sub

    ''' <summary>
    ''' Closes any open preview, then writes the form fields. Dateieinlesen then reads the source
    ''' settings just saved by GetQuelldateiCSVIWerte("ZUB", "LIEFERANT").
    ''' </summary>
    Private Sub CmdPreislisteVorschau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreislisteVorschau.Click
        ' Evtll. offene Tabellen vorher 
        If FrmVorschau.Visible Then
            FrmVorschau.Close()
        End If

        ' Einstellungen schreiben
        Call Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        ' The preview window is shown only when the file was read successfully.
        If Dateieinlesen(GetQuelldateiCSVIWerte("ZUB", "LIEFERANT")) Then
            Cursor.Current = Cursors.Default
            FrmVorschau.Show()
            Me.lblVorschau.Visible = True
        End If


        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Opens the LL19 formula editor on the marked box's expression and writes the edited text back
    ''' into that box.
    ''' </summary>
    Private Sub CmdFX_LL_Click(sender As Object, e As EventArgs) Handles cmdFX_LL.Click

        Dim fields_present_bool As Boolean
        Dim retval As String
        Dim myFeldName As String
        Dim MyFeldTyp As combit.ListLabel19.LlFieldType


        fields_present_bool = False
        retval = ""
        myFeldName = ""


        ' The editor needs the preview row's fields, so it is refused while no preview window is
        ' open.
        If FormIsVisible("frmVorschau") = False Then
            Me.lblVorschau.Text = "<KEINE ZUBEHÖRTABELLE GEÖFFNET!>"
            Me.lblVorschau.BackColor = Color.LightPink
            Me.lblVorschau.Visible = True
            Me.cmdFX_LL.Enabled = False
            Exit Sub
        End If

        LL19.LL.Core.LlSetOption(combit.ListLabel19.LlOption.HelpAvailable, False)
        LL19.LL.Core.LlSetOption(combit.ListLabel19.LlOption.SortVariables, False)


        ' markiertes Feld auslesen
        retval = MarkierteTextbox.Text
        myFeldName = MarkierteTextbox.Name
        ' The field name is the control name without its "TXT" prefix, uppercased: txtZubartNr
        ' gives "ZUBARTNR".
        If myFeldName.ToUpper.StartsWith("TXT") Then
            myFeldName = Mid(myFeldName, 4)
        End If
        MyFeldTyp = combit.ListLabel19.LlFieldType.Text
        ' Felder zuweisen
        Call LL_DefineVars_and_fields(True, myFeldName.ToUpper)

        ' FORMEL ....
        ' Feldzuweisung kontrollieren ...
        If LL19.LL.Fields.Count > 0 Then
            fields_present_bool = True
        Else
            fields_present_bool = False
        End If
        ' Any error from the dialog leaves the box text unchanged. A successful edit updates the
        ' box, which re-evaluates the preview if it is green.
        Try
            LL19.LL.Core.LlDlgEditLine(Me.Handle, retval, MyFeldTyp, myFeldName, fields_present_bool)
            MarkierteTextbox.Text = retval
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the two mapping boxes from the Feldzuweisungen rows whose target table is
    ''' s_articles_relationships.
    ''' </summary>
    Sub Felderladen()
        Dim myrow As DataRow
        Dim FeldListe As List(Of String) = New List(Of String)
        Dim mysqlstring As String
        Dim Feldname As String
        Dim myFeldzuweisung As String

        ' Direkt zu  Formeln ....
        mysqlstring = "Select Feldname,Feldzuweisung from Feldzuweisungen where (ZielTABELLE='s_articles_relationships' ) ;"

        Call FBFillDataset("Feldzuweisungen_sarticlerelationsips", _
                                 FBDataAdapter_FELDZUWEISUNGEN_sarticlerelationships, _
                                 "", _
                                 mysqlstring, _
                                  "", _
                                 FB_CON_LieferantTabelle, _
                                 Nothing)

        Me.Cursor = Cursors.WaitCursor
        For Each myrow In FBDataset.Tables("Feldzuweisungen_sarticlerelationsips").Rows
            ' Field names are lowercased before matching, and DBNull becomes "". Rows with other
            ' names are ignored, and a repeated name leaves the last row's value.
            Feldname = StringNOTDBNull(myrow("FELDNAME"), "").ToLower
            myFeldzuweisung = StringNOTDBNull(myrow("Feldzuweisung"), "")
            ' Formular zuweisen
            Select Case Feldname
                Case "zubhauptartnr"
                    Me.txtZubHauptartNr.Text = myFeldzuweisung
                Case "zubartnr"
                    Me.txtZubartNr.Text = myFeldzuweisung
            End Select
        Next myrow
        Me.Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Writes the box's text as the mapping for the field named after the control without its first
    ''' three characters: txtZubartNr gives "ZubartNr".
    ''' </summary>
    Private Sub Zublostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mysqlstring As String
        Dim myzuweisung As String

        myzuweisung = CType(sender, TextBox).Text
        ' Doubling single quotes keeps a quote in the expression from ending the SQL string
        ' literal.
        myzuweisung = Replace(myzuweisung, "'", "''")
        Try

            ' The WHERE clause filters on Feldname only, so every Feldzuweisungen row with that
            ' name is updated, whatever its target table.
            mysqlstring = "Update Feldzuweisungen set Feldzuweisung='" & myzuweisung & "' "
            mysqlstring += " where "
            mysqlstring += " Feldname='" & Mid(CType(sender, TextBox).Name, 4) & "'; "

            Call FBExecuteSQLNonQuery(mysqlstring, FB_CON_LieferantTabelle, "")
        Catch ex As Exception
            Meldung = "Fehler beim Schreiben der Zubehörfelder in die Datenbank: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try
    End Sub
    ''' <summary>
    ''' Writes both mapping texts under the fixed lowercase field names, with quotes doubled by
    ''' Replacestr as in Zublostfocus.
    ''' </summary>
    Sub FelderSpeichern()
        Dim mysqlstring As String
        Dim myzuweisung As String

        myzuweisung = txtZubartNr.Text
        myzuweisung = Replacestr(myzuweisung, "'", "''")
        mysqlstring = "update Feldzuweisungen set Feldzuweisung='" & myzuweisung & "' where Feldzuweisungen.feldname='zubartnr';"

        Call FBExecuteSQLNonQuery(mysqlstring, FB_CON_LieferantTabelle, "")
        myzuweisung = txtZubHauptartNr.Text
        myzuweisung = Replacestr(myzuweisung, "'", "''")
        mysqlstring = "update Feldzuweisungen set Feldzuweisung='" & myzuweisung & "' where Feldzuweisungen.feldname='zubhauptartnr';"

        Call FBExecuteSQLNonQuery(mysqlstring, FB_CON_LieferantTabelle, "")

    End Sub
End Class
