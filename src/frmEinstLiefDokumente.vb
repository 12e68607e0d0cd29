' Edits the assignments that fill the supplier document fields (local file name, file name and web
' file name, four of each, plus the order number) in the Feldzuweisungen table for target table
' s_articles_downloads. Load fills the text boxes from the database and attaches drag,
' double-click, focus and text handlers to every control whose name starts with TXTSWFILE.
' Double-clicking marks one box in LightGreen, and TXTLTabellenfeld_Textchange then evaluates that
' box's expression through List & Label against the current row of FrmVorschau. Values are written
' back when a box loses focus and again when the form closes. The local source file settings are
' either chosen here or copied from the supplier's main local file parameters, depending on
' chkLokalDateiDokumenteWieFeldliste.
Imports FirebirdSql.Data.FirebirdClient
Imports combit.ListLabel19
Imports PureComponents.EntrySet

Public Class FrmEinstLiefDokumente


    ''' <summary>
    ''' Eingabefeld markiert für Einfügeoptionen
    ''' </summary>
    ''' <remarks></remarks>
    Dim MarkierteTextbox As System.Windows.Forms.TextBox

    '#############################################################################
    ''' <summary>
    ''' Formular schliessen - alle Felder sichern
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmEinstLiefDokumente_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Systemfeldeinträge schreiben
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)

        ' Writes every TXTSWFILE box and the order number back to Feldzuweisungen on each close,
        ' so any value not yet stored by a LostFocus handler is still saved.
        FelderSpeichern()

        ' The preview belongs to this form and is closed with it. A failure while closing it is
        ' swallowed so that this form can still close.
        If FrmVorschau.Visible Then
            Try
                FrmVorschau.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Formular geladen - Daten initialisieren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmEinstLiefDokumente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The checkbox handler is detached while stored values are loaded. Otherwise setting the
        ' checkbox from the database would run Getcsvdaten and Dateitypfelder_aktivieren before
        ' the form is filled. It is attached again at the end of Load.
        RemoveHandler chkLokalDateiDokumenteWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiDokumenteWieFeldliste_CheckedChanged
        ' Systemfeldeinträge laden
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        CSVDateicombo_setzen(Me)

        ' MarkierteTextbox must never be Nothing, because DokumenteMouseDoubleClick resets its
        ' colour unconditionally and TXTLTabellenfeld_Textchange reads its text. The first local
        ' file name box is therefore the default target.
        MarkierteTextbox = txtswfilelocalfilename1

        ' Drop-Event für Einfügefelder hinzufügen
        For Each ctl In AllControls(Me)
            ' The prefix matches the txtswfilelocalfilename, txtswfilename and
            ' txtswfilewebfilename boxes. txtswfileordernumber also matches, so it gets these
            ' handlers in addition to its own LostFocus handler.
            If ctl.Name.ToUpper.StartsWith("TXTSWFILE") Then
                ' Drag handlers insert dropped field names at the caret. Double-click marks the
                ' preview target, LostFocus stores the box, TextChanged refreshes the preview and
                ' KeyDown is shared with the other forms through Pure_FeldKeyDown.
                AddHandler ctl.DragDrop, AddressOf DOKUMENTeDRAGDROP
                AddHandler ctl.DragOver, AddressOf DokumenteDRAGOVER
                AddHandler ctl.MouseDoubleClick, AddressOf DokumenteMouseDoubleClick
                AddHandler ctl.LostFocus, AddressOf Dokumentelostfocus
                AddHandler ctl.TextChanged, AddressOf DokumenteTextchanged
                AddHandler ctl.KeyDown, AddressOf Pure_FeldKeyDown
            End If
        Next


        ' The help text is built in the shared Meldung variable, which is reused for other
        ' messages later in this form.
        Meldung = "Hilfe:" & vbNewLine & vbNewLine
        Meldung = Meldung & "Dokumentnamen (1-4) müssen sich unterscheiden!" & vbNewLine & vbNewLine
        Meldung = Meldung & "Wenn Sie die gleiche Datei für Dokumente nehmen wie für die eigentlichen Artikeldaten ist SynoNor schneller!" & vbNewLine & vbNewLine
        Meldung = Meldung & "Ein Doppelclick ändert das Quell-Feld für die Vorschau." & vbNewLine & vbNewLine
        Meldung = Meldung & "Der Dateiname lokal muss den kompletten Pfad beinhalten." & vbNewLine
        Meldung = Meldung & "Im Zweifelsfall ergänzen: " & vbNewLine
        Meldung = Meldung & "'c:\Dokumente\'"

        lblHilfe.Text = Meldung


        ' The link button and the picture box stay hidden until an expression has been evaluated
        ' for the preview.
        cmdDokumentLink.Visible = False
        PBoxVorschau.Visible = False

        ' When the checkbox was stored as checked, the local file settings are copied from the
        ' supplier parameters before the field assignments are loaded.
        If chkLokalDateiDokumenteWieFeldliste.Checked Then
            Getcsvdaten()
        End If

        ' Lieferant laden - steht in global - wird aus dem Starter heraus geladen
        Felderladen()

        'Controls checken - suchen nach DokumentenName

        CheckDokumente()
        Protokoll.WriteEntry("Modul Dokumente wurde aufgerufen", 999)


        Meldung = "Vorschau" & vbNewLine & vbNewLine
        Meldung = Meldung & "Dokument lokal nicht vorhanden? Wird automatisch von der unten angegebenen Quelle geladen."
        lblVorschauLabel.Text = Meldung

        ' The formula editor needs a preview data row. It is enabled by
        ' TXTLTabellenfeld_Textchange or CmdPreislisteVorschau_Click once a preview exists.
        cmdFX_LL.Enabled = False

        If chkLokalDateiDokumenteWieFeldliste.Checked Then
            ' Copy mode locks the local file inputs so they keep the values read from the supplier
            ' parameters.
            Lokaldateifelder_anzeigen(False)
        End If
        ' The handler is attached again only now, so later user clicks on the checkbox switch
        ' between copy mode and local mode.
        AddHandler chkLokalDateiDokumenteWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiDokumenteWieFeldliste_CheckedChanged

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    '#############################################################################
    Private Sub CmdLokaldateiDokumente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLokaldateiDokumente.Click
        ' lokale csv-DATEI
        Dim ofdcsv As New System.Windows.Forms.OpenFileDialog
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Extension prüfen - bei keiner ist CSV ok
        Dim extension As String = ""

        'Fehlerabfangen falls keine Dateien vorhanden sind
        Try
            ' GetExtension keeps the dot, so "D:\daten\liste.xlsx" becomes ".XLSX". An empty path
            ' gives "", which lands in Case Else. Illegal path characters throw and set "CSV"
            ' without a dot, which also lands in Case Else.
            extension = System.IO.Path.GetExtension(txtLokaldateiDokumente.Text).ToUpper
        Catch ex As Exception
            extension = "CSV"
        End Try

        Try
            ' Each branch lists the current file type first, so the dialog opens with the filter
            ' that matches the file already entered. The other types and "all files" remain
            ' selectable.
            Select Case extension
                Case ".DBF"
                    ofdcsv.Filter = "DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".dbf"
                Case ".CSV"
                    ofdcsv.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".csv"
                Case ".TXT"
                    ofdcsv.Filter = "TXT Dateien (.txt)|*.txt|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".txt"
                Case ".XLS"
                    ofdcsv.Filter = "XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".xls"
                Case ".XLSX"
                    ofdcsv.Filter = "XLSX Dateien (.xlsx)|*.xlsx|XLS Dateien (.xls)|*.xls|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".xlsx"
                Case ".MDB"
                    ofdcsv.Filter = "MDB Dateien (.mdb)|*.mdb|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = ".mdb"
                Case Else
                    ofdcsv.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
                    ofdcsv.DefaultExt = "*.*"
            End Select
        Catch ex As Exception
            ofdcsv.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb" & "|" & "Alle Dateien (*.*)|*.*"
            ofdcsv.DefaultExt = ".csv"
        End Try

        'Verzeichnis bereitstellen
        If System.IO.File.Exists(txtLokaldateiDokumente.Text) Then
            ofdcsv.InitialDirectory = System.IO.Path.GetDirectoryName(txtLokaldateiDokumente.Text)
        Else
            Try
                ofdcsv.InitialDirectory = Strings.Left(txtLokaldateiDokumente.Text, InStrRev(txtLokaldateiDokumente.Text, "\"))
            Catch ex As Exception
                ofdcsv.InitialDirectory = "C:\"
            End Try
        End If

        ofdcsv.Multiselect = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If ofdcsv.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLokaldateiDokumente.Text = ofdcsv.FileName

            ' Extension prüfen - bei keiner ist CSV ok
            Try
                ' The type combo gets the extension without its dot and in lower case, so ".XLSX"
                ' becomes "xlsx". An unknown extension such as ".dat" falls back to "csv".
                extension = System.IO.Path.GetExtension(txtLokaldateiDokumente.Text).ToUpper
                ' Nur die Extension ohne Punkt vormerken 
                If Strings.Left(extension, 1) = "." Then
                    extension = Mid(extension, 2)
                End If
                Select Case extension.ToLower
                    Case "mdb", "csv", "dbf", "txt", "xls", "xlsx"
                        ComboLokaldateiDokumenteTyp.Text = extension.ToLower
                    Case Else
                        ComboLokaldateiDokumenteTyp.Text = "csv"
                End Select
            Catch ex As Exception
            End Try

            'Dateityp bestimmen und Felder drehen
            Dateitypfelder_aktivieren(Me)
        End If

    End Sub

    '#############################################################################
    Private Sub ComboLokaldateiDokumenteTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboLokaldateiDokumenteTyp.SelectedIndexChanged
        ' Changing the file type reapplies Dateitypfelder_aktivieren to the form's fields.
        Dateitypfelder_aktivieren(Me)
    End Sub

    '#############################################################################
    Private Sub ChkNoAbgleichDokumente_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNoAbgleichDokumente.CheckedChanged
        ' When the box is unchecked, Dateitypfelder_aktivieren runs twice, once here and once
        ' inside CheckDokumente. Checking the box also closes an open preview.
        Dateitypfelder_aktivieren(Me)

        CheckDokumente()
        If chkNoAbgleichDokumente.Checked = True And FrmVorschau.Visible Then
            FrmVorschau.Close()
        End If
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Controls checken - suchen nach DokumentenName
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckDokumente()
        ' wenn Abgleich so eingestellt, dann auch diese Werte beachten
        If chkNoAbgleichDokumente.Checked = False Then
            ' Only when matching is active (chkNoAbgleichDokumente unchecked) is the file-type
            ' logic applied again.
            Dateitypfelder_aktivieren(Me)
        End If
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Eingabefeld aktualisieren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DokumenteTextchanged(ByVal sender As Object, ByVal e As EventArgs)
        ' wenn dieses Feld das markierte ist, dann Vorschau aktualisieren
        If TryCast(sender, System.Windows.Forms.TextBox).BackColor = Color.LightGreen Then
            ' LightGreen is the marker of the preview target, so only typing in the marked box
            ' re-evaluates the preview.
            TXTLTabellenfeld_Textchange()
        End If
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Textcursor aktivieren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DokumenteDRAGOVER(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only text drops are accepted. The caret follows the mouse, converted from the screen
        ' coordinates in e.X and e.Y by TextBoxCursorPos, so the later drop inserts exactly at
        ' that character. Focus keeps the caret visible during the drag.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = e.AllowedEffect
            TryCast(sender, System.Windows.Forms.TextBox).Select(CInt(TextBoxCursorPos(TryCast(sender, System.Windows.Forms.TextBox), e.X, e.Y)), 0)
            TryCast(sender, System.Windows.Forms.TextBox).SelectionLength = 0
            TryCast(sender, System.Windows.Forms.TextBox).Focus()
        End If
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Doppelclick - Eingabefeld als Ziel markieren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DokumenteMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Aktuell markierten Textbox BAckcolor zurücksetzen
        MarkierteTextbox.BackColor = Color.White
        ' Neues Markierte TExtbox
        TryCast(sender, System.Windows.Forms.TextBox).BackColor = Color.LightGreen

        ' The marked box changes before the preview is refreshed, so TXTLTabellenfeld_Textchange
        ' evaluates the newly chosen box.
        MarkierteTextbox = TryCast(sender, System.Windows.Forms.TextBox)

        TXTLTabellenfeld_Textchange()
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Drag and Drop Tabellenfeld
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DOKUMENTeDRAGDROP(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.Text) Then
            ' A non-empty box gets a "+" before the dropped name, so the evaluated expression
            ' concatenates the values. Dropping Name into "Nr" with the caret at the end gives
            ' "Nr+Name". The text replaces the current selection at the caret, not necessarily the
            ' end.
            Dim FeldToInsert As String = CStr(e.Data.GetData(DataFormats.StringFormat))
            ' Prüfen ob schon etwas im Eingabefeld steht
            If TryCast(sender, System.Windows.Forms.TextBox).Text.Trim <> "" Then
                FeldToInsert = "+" & FeldToInsert
            End If
            TryCast(sender, System.Windows.Forms.TextBox).SelectedText = FeldToInsert
        End If
    End Sub

    '#############################################################################
    Public Sub Dokumentlink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDokumentLink.Click

        ' Button ist sichtbar dort wo die Texte sind (Vorschau und Links)
        ' wenn das markierte Textfeld die Vorschau ist, dann Link als Webadresse

        For Each ctl As System.Windows.Forms.Control In AllControls(Me)
            ' The marked box is found by its colour, and only the first LightGreen control is
            ' handled because of the Exit For.
            If ctl.BackColor = Color.LightGreen Then
                ' For local file boxes, lblVorschau holds the evaluated path. A missing file shows
                ' the placeholder image, and an existing file is opened through its shell
                ' association. A failure is logged and leaves the picture box visible.
                If ctl.Name.ToUpper.StartsWith("TXTSWFILELOCAL") Then
                    ' Prüfen ob Datei existiert 
                    If Not System.IO.File.Exists(lblVorschau.Text) Then
                        PBoxVorschau.Image = My.Resources.KeinDokLogo
                        PBoxVorschau.Visible = True

                    Else
                        Try
                            Diagnostics.Process.Start(lblVorschau.Text)
                            PBoxVorschau.Visible = False
                        Catch ex As Exception
                            Meldung = "Das Dokument kann nicht angezeigt werden." & vbNewLine & lblVorschau.Text & vbNewLine & ex.Message
                            Protokoll.WriteEntryProcedure(Meldung, 999)
                            PBoxVorschau.Visible = True
                        End Try
                    End If
                ElseIf ctl.Name.ToUpper.StartsWith("TXTSWFILEWEB") Then
                    Try
                        Diagnostics.Process.Start(lblVorschau.Text)
                    Catch ex As Exception

                    End Try
                End If
                Exit For
            End If
        Next
    End Sub

    '#############################################################################
    ''' <summary>
    ''' Textbox wird geändert - aktuellen Inhalt in Vorschaufeld
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TXTLTabellenfeld_Textchange()

        Dim markierte_spalte As String

        'Falls das Label Vorschau nicht angezeigt wird muss das natürlich auch bei der Vorschau rückgängig gemacht werden
        lblVorschau.Visible = True
        lblVorschauLabel.Visible = True
        cmdDokumentLink.Visible = True
        PBoxVorschau.Visible = False


        'Wenn die Vorschau nicht geöffnet ist kann auch keine Vorschau gehen
        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.Visible = True
            lblVorschauLabel.Visible = True
            cmdDokumentLink.Visible = False
            PBoxVorschau.Visible = False
            cmdFX_LL.Enabled = False

            ' raus
            Exit Sub
        End If

        ' Save Current Data Row
        LL19.LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow

        ' CurrentDataRow - leer oder nicht
        If IsNothing(LL19.LL_CurrentDataRow) Then
            ' With no current row, the method returns and leaves the label and buttons as set
            ' above.
            Exit Sub
        Else
            cmdFX_LL.Enabled = True
        End If

        markierte_spalte = Me.MarkierteTextbox.Text

        Dim outString As String

        ' An empty expression clears the preview and hides the link, because there is nothing to
        ' evaluate.
        If markierte_spalte = "" Then
            lblVorschau.Text = ""
            cmdDokumentLink.Visible = False
            PBoxVorschau.Visible = False
            Exit Sub
        End If

        ' The variables and fields must be defined before EvaluateExpression so that the names in
        ' the marked expression can be resolved.
        LL_DefineVars_and_fields(True, "")

        'Spalteninhalt testen
        Try
            ' The marked box's text is evaluated as a List & Label expression and the result is
            ' converted to a string. Any evaluation error is shown in the label on pink, with link
            ' and picture hidden.
            outString = CStr(LL19.LL.EvaluateExpression(markierte_spalte, False))

            lblVorschau.Text = outString
            lblVorschau.BackColor = Color.LightGreen


        Catch ex As Exception
            lblVorschau.Text = "FEHLER:" & ex.Message
            PBoxVorschau.Visible = False
            cmdDokumentLink.Visible = False
            lblVorschau.BackColor = Color.LightPink
            Exit Sub
        End Try

        ' Prüfen ob nur Link angezeigt werden soll
        If (MarkierteTextbox.Name.ToUpper.StartsWith("TXTSWFILELOCALFILENAME")) Or (MarkierteTextbox.Name.ToUpper.StartsWith("TXTSWFILEWEBFILENAME")) Then
            cmdDokumentLink.Visible = True

        Else
            lblVorschau.Text = DateinameKorrektur(lblVorschau.Text)
            PBoxVorschau.Visible = False
            cmdDokumentLink.Visible = False
        End If

    End Sub

    '#############################################################################
    Private Sub CmdPreislisteVorschau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreislisteVorschau.Click
        ' Vorschau öffnen

        If FrmVorschau.Visible Then
            ' An open preview is closed so that it is rebuilt from the settings written just
            ' below.
            FrmVorschau.Close()
        End If

        ' Systemfeldeinträge schreiben für csv-Reminport
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)

        ' The preview opens and the buttons are enabled only when Dateieinlesen reports success
        ' for the DOKUMENTE source. On failure, only the cursor is reset.
        If Dateieinlesen(GetQuelldateiCSVIWerte("DOKUMENTE", "LIEFERANT")) Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Vorschau gleich anzeigen - für Sichtfeld
            FrmVorschau.Show()

            lblVorschau.Visible = True
            lblVorschauLabel.Visible = True
            cmdDokumentLink.Visible = True
            cmdFX_LL.Enabled = True
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    '#############################################################################
    Private Sub CmdFX_LL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFX_LL.Click
        '# markiertes Feld im Formeleditor bearbeiten
        Dim strText As String = ""
        Dim strFeldname As String = ""
        Dim LLFedit As Boolean = False

        ' Variablen hinzufügen 
        If Not FormIsVisible("frmVorschau") Then
            ' The formula editor needs a preview row, so without an open preview it shows the
            ' placeholder in pink and disables itself.
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.BackColor = Color.LightPink

            lblVorschau.Visible = True
            cmdFX_LL.Enabled = False
            Exit Sub
        End If

        LL19.LL.Core.LlSetOption(CType(8, LlOption), 0)
        LL19.LL.Core.LlSetOption(CType(9, LlOption), 0)

        strText = MarkierteTextbox.Text

        strFeldname = MarkierteTextbox.Name

        ' The "txt" prefix is removed from the control name, so "txtswfilename2" becomes
        ' "swfilename2". It is passed upper case to LL_DefineVars_and_fields and then to the edit
        ' dialog.
        If strFeldname.ToUpper.StartsWith("TXT") Then
            strFeldname = Mid(strFeldname, 4)
        End If

        Dim feldTyp As LlFieldType = CType(268435456, LlFieldType)

        ' Vorschau so oder so setzen
        LL_DefineVars_and_fields(True, strFeldname.ToUpper)

        ' LLFedit is True only when LL_DefineVars_and_fields defined at least one field, and it is
        ' passed to the dialog.
        Dim ccount As Integer = LL19.LL.Fields.Count

        If ccount > 0 Then
            LLFedit = True
        Else
            LLFedit = False
        End If

        Try
            ' The marked box receives strText after the dialog returns. If the dialog throws, the
            ' catch leaves the box unchanged.
            LL19.LL.Core.LlDlgEditLine(Me.Handle, strText, feldTyp, strFeldname, LLFedit)
            MarkierteTextbox.Text = strText
        Catch ex As Exception

        End Try

    End Sub

    '#############################################################################
    ''' <summary>
    ''' Setzt die Felder entsprechend der Datenbank
    ''' </summary>
    Public Sub Felderladen()
        Dim zeile As DataRow
        Dim SQLABFRAGE As String
        Dim farbfeldnamen As New List(Of String)
        Dim feldinhalt As String
        Dim feldname As String

        'Zu markierende Felder angeben: keine

        'Alle Daten über die Lieferantendaten lesen 
        SQLABFRAGE = "Select Feldname,Feldzuweisung from Feldzuweisungen where (ZielTABELLE='s_articles_downloads' ) ;"

        'Datenbankabfrage
        FBFillDataset("Feldzuweisungen_sarticlefile", FBDataAdapter_FELDZUWEISUNGEN_sarticlefile, "", SQLABFRAGE, "", FB_CON_LieferantTabelle, Nothing)

        ' The wait cursor stays on while the rows read by FBFillDataset are copied into the boxes.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Each row's FELDNAME is lower-cased and matched against the twelve document boxes. Names
        ' that match none are ignored, and DBNull becomes an empty text.
        For Each zeile In FBDataset.Tables("Feldzuweisungen_sarticlefile").Rows

            ' Felder zuweisen
            feldname = StringNOTDBNull(zeile.Item("FELDNAME"), "").ToLower
            feldinhalt = StringNOTDBNull(zeile.Item("Feldzuweisung"), "")

            Select Case feldname
                Case "swfilelocalfilename1"
                    Me.txtswfilelocalfilename1.Text = feldinhalt
                Case "swfilelocalfilename2"
                    Me.txtswfilelocalfilename2.Text = feldinhalt
                Case "swfilelocalfilename3"
                    Me.txtswfilelocalfilename3.Text = feldinhalt
                Case "swfilelocalfilename4"
                    Me.txtswfilelocalfilename4.Text = feldinhalt
                Case "swfilename1"
                    Me.txtswfilename1.Text = feldinhalt
                Case "swfilename2"
                    Me.txtswfilename2.Text = feldinhalt
                Case "swfilename3"
                    Me.txtswfilename3.Text = feldinhalt
                Case "swfilename4"
                    Me.txtswfilename4.Text = feldinhalt
                Case "swfilewebfilename1"
                    Me.txtswfilewebfilename1.Text = feldinhalt
                Case "swfilewebfilename2"
                    Me.txtswfilewebfilename2.Text = feldinhalt
                Case "swfilewebfilename3"
                    Me.txtswfilewebfilename3.Text = feldinhalt
                Case "swfilewebfilename4"
                    Me.txtswfilewebfilename4.Text = feldinhalt
            End Select
        Next

        ' In copy mode the order number is not read here, because Getcsvdaten already took it from
        ' the ordernumber assignment of s_articles_details. Otherwise the swfileordernumber row is
        ' read.
        If chkLokalDateiDokumenteWieFeldliste.Checked Then
            ' Wenn dieser Mode aktiviert ist wird dieser Wert in Feldzuweisungen erfasst
        Else
            SQLABFRAGE = "Select Feldzuweisung from Feldzuweisungen where feldname='swfileordernumber';"
            txtswfileordernumber.Text = FBGetOneStringValue(SQLABFRAGE, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ChkLokalDateiDokumenteWieFeldliste_CheckedChanged(sender As Object, e As EventArgs) Handles chkLokalDateiDokumenteWieFeldliste.CheckedChanged

        ' Checking copies and locks the supplier's local file settings through Getcsvdaten.
        ' Unchecking first enables all local inputs and then reapplies Dateitypfelder_aktivieren,
        ' so the file-type rules apply after the blanket enable.
        Dateitypfelder_aktivieren(Me)


        If chkLokalDateiDokumenteWieFeldliste.Checked Then
            ' Daten in Lieferant-Lokaldatei suchen und zuweisen
            Getcsvdaten()
        Else

            ' Lokalen Mode wieder aktivieren
            Lokaldateifelder_anzeigen(True)

            Dateitypfelder_aktivieren(Me)

        End If
    End Sub

    ''' <summary>
    ''' Enables or disables all eight local file inputs together, including the order number box.
    ''' </summary>
    Public Sub Lokaldateifelder_anzeigen(ByVal darstellen As Boolean)
        Me.txtLokaldateiDokumente.Enabled = darstellen
        Me.ComboLokaldateiDokumenteTyp.Enabled = darstellen
        Me.txtLOKALDATEIDokumenteTRENNER.Enabled = darstellen
        Me.chkLokaldateiDokumenteHasHeader.Enabled = darstellen
        Me.txtLOKALDATEIDokumenteQUOTE.Enabled = darstellen
        Me.ComboLOKALDATEIDokumenteCode.Enabled = darstellen
        Me.ComboLOKALDATEIDokumenteVAR.Enabled = darstellen
        Me.txtswfileordernumber.Enabled = darstellen
    End Sub

    ''' <summary>
    ''' The order number is stored as soon as the box loses focus. Single quotes are doubled for the
    ''' SQL literal, so O'Neil is stored through 'O''Neil'.
    ''' </summary>
    Private Sub Txtswfileordernumber_LostFocus(sender As Object, e As EventArgs) Handles txtswfileordernumber.LostFocus
        Dim sql As String
        'Datenbankabfrage
        sql = "update Feldzuweisungen set Feldzuweisung='" & Replace(Me.txtswfileordernumber.Text, "'", "''") & "' " &
       " where Feldzuweisungen.feldname='swfileordernumber';"
        FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
    End Sub

    Private Sub Dokumentelostfocus(sender As Object, e As EventArgs)
        'Value zuweisen
        ' Hochkommas maskieren für SQL-Statement
        Dim Setdata As String = Replace(TryCast(sender, System.Windows.Forms.TextBox).Text, "'", "''")
        Try
            ' Mid(Name, 4) drops the "txt" prefix, so txtswfilename3 updates the row with Feldname
            ' swfilename3. The control name is used as it stands, while FelderSpeichern
            ' lower-cases it.
            Dim SQL = "Update Feldzuweisungen set Feldzuweisung='" & Setdata & "' " &
                    " where " &
                    " Feldname='" & Mid(TryCast(sender, System.Windows.Forms.TextBox).Name, 4) & "'; "
            FBExecuteSQLNonQuery(SQL, FB_CON_LieferantTabelle, "")
        Catch ex As Exception
            Meldung = "Fehler beim Schreiben der Dokumentfelder in die Datenbank: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try
    End Sub

    'Werte zuweisen
    Public Sub FelderSpeichern()

        Dim Setdata As String = ""
        ' Every TXTSWFILE control, the order number box included, is written to its own
        ' Feldzuweisungen row, with quotes doubled through Replacestr.
        For Each ctl In AllControls(Me)

            If ctl.Name.ToUpper.StartsWith("TXTSWFILE") Then
                Try
                    Setdata = CType(ctl, System.Windows.Forms.TextBox).Text
                Catch ex As Exception

                End Try

                ' Update - speichern
                Setdata = Replacestr(Setdata, "'", "''")

                'Datenbankabfrage
                Dim sql = "update Feldzuweisungen set Feldzuweisung='" & Setdata & "' where Feldzuweisungen.feldname='" & Mid(ctl.Name, 4).ToLower & "' ;"
                FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
            End If
        Next

        'Datenbankabfrage
        Dim sql2 = "update Feldzuweisungen set Feldzuweisung='" & Replace(Me.txtswfileordernumber.Text, "'", "''") & "' " &
        " where Feldzuweisungen.feldname='swfileordernumber';"
        ' The order number row is written once more explicitly, after the loop has already written
        ' it through its control name.
        FBExecuteSQLNonQuery(sql2, FB_CON_LieferantTabelle, "")


    End Sub

    '#############################################################################
    Public Sub Getcsvdaten()
        ' Alle bekannten Lokalen Preisdateidaten aus Dateimasken herauslesen
        ' Diese Routine wird auch vom Funktionsaufruf gestartet

        Dim SQLABFRAGE As String = ""

        ' Übertragen der Lokaldateioptionen aus der Datenbank               
        RemoveHandler ComboLokaldateiDokumenteTyp.SelectedIndexChanged, AddressOf ComboLokaldateiDokumenteTyp_SelectedIndexChanged

        ' The combo's handler is detached while its text is set, so Dateitypfelder_aktivieren does
        ' not run on a half-filled set of options. The values come from the LOKALDATEIFELDER
        ' parameters under LIEFPARAMETER, the settings of the supplier's main local file.
        txtLokaldateiDokumente.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        ComboLokaldateiDokumenteTyp.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        txtLOKALDATEIDokumenteTRENNER.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        chkLokaldateiDokumenteHasHeader.Checked = CBool(FBGetProgrammParameter("LOKALDATEIFELDERHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        txtLOKALDATEIDokumenteQUOTE.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ComboLOKALDATEIDokumenteCode.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ComboLOKALDATEIDokumenteVAR.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        'Ordernumber Übertragen

        'Datenbankabfrage

        SQLABFRAGE = "Select Feldzuweisung from Feldzuweisungen where feldname='ordernumber' and zieltabelle='s_articles_details';"
        ' In copy mode the document order number is taken from the ordernumber assignment for
        ' s_articles_details. Document rows are therefore keyed by the same column as the article
        ' data.
        Me.txtswfileordernumber.Text = FBGetOneStringValue(SQLABFRAGE, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)

        'festlegen ob KOmbos Aktiviert sind
        Lokaldateifelder_anzeigen(False)

        ' The handler is restored only after all values are set and the inputs are locked.
        AddHandler ComboLokaldateiDokumenteTyp.SelectedIndexChanged, AddressOf ComboLokaldateiDokumenteTyp_SelectedIndexChanged

    End Sub

End Class
