' Settings form for the supplier image fields, with a live preview of what each image expression
' produces. On load, the form fields are read from the LIEFPARAMETER data, and every control whose
' name starts with TXTSWIMAGE gets drag-and-drop, double-click, focus, text and key handlers.
' Double-clicking one of these text boxes makes it the marked box (MarkierteTextbox, coloured
' LightGreen). Its text is then evaluated by LL against the current row of the FrmVorschau price
' table, and the result is shown in lblVorschau. Depending on the box's name prefix, the result is
' loaded as a local picture, handed to the web preview button, or only displayed as text.
' chkNoAbgleichBilder switches the whole form between enabled and disabled.
Imports System.IO
Imports PureComponents.EntrySet
Imports SynoNor.LL19

Partial Public Class FrmEinstLiefBilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On closing, the form fields are written back before FelderSpeichern runs, so both stores see
    ''' the same final values; the preview window opened from this form is then closed as well.
    ''' </summary>
    Private Sub FrmEinstLiefBilder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Formulardaten aktualisieren, so dass die CSV-Datei auch gleich angepasst wird  
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        FelderSpeichern()

        'Wenn im Ansatz noch die Bilder geöffnet sind, dann 
        If FrmVorschau.Visible Then
            ' Any error while closing the preview window is swallowed, so closing this form is
            ' never blocked by it.
            Try
                FrmVorschau.Close()
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub FrmEinstLiefBilder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The wait cursor covers the whole load sequence and is reset at the end of this handler.
        Cursor.Current = Cursors.WaitCursor

        'Damit keine Überschreibungen der Werte aus der Tabelle erfolgen  
        RemoveHandler chkLokalDateiBilderWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiBilderWieFeldliste_CheckedChanged

        'Formulardaten laden
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        'CSV-Dateicombo füllen
        CSVDateicombo_setzen(Me)

        'Bei Erstaufruf zeigt die Markierte Textbox auf das Preislistentextfeld
        MarkierteTextbox = txtswimagelocalfilename1

        ' Only controls whose upper-cased name starts with TXTSWIMAGE are wired, so the image
        ' preview behaviour is limited to the image text boxes.
        For Each ctl In AllControls(Me)

            If ctl.Name.ToUpper.StartsWith("TXTSWIMAGE") Then

                AddHandler ctl.DragDrop, AddressOf BilderDRAGDROP
                AddHandler ctl.DragOver, AddressOf BilderDRAGOVER
                AddHandler ctl.MouseDoubleClick, AddressOf BilderMouseDoubleClick
                AddHandler ctl.LostFocus, AddressOf Bildlostfocus
                AddHandler ctl.TextChanged, AddressOf BilderTextchanged
                ' The key handling for these boxes is the shared Pure_FeldKeyDown used for form
                ' fields in general, not a handler specific to images.
                AddHandler ctl.KeyDown, AddressOf Pure_FeldKeyDown

            End If
        Next

        ' The help text is assembled in the shared Meldung variable, which is overwritten again
        ' further down for the preview label.
        Meldung = "Hilfe:" & vbCrLf & vbCrLf
        Meldung &= "Bildnamen (1-6) müssen sich unterscheiden!" & vbCrLf & vbCrLf
        Meldung &= "Wenn Sie die gleiche Datei für Bilder nehmen wie für die eigentlichen Artikeldaten ist SynoNor schneller!" & vbCrLf & vbCrLf
        Meldung &= "Ein Doppelclick ändert das Quell-Feld für die Vorschau." & vbCrLf & vbCrLf
        Meldung &= "Der Dateiname lokal muss den kompletten Pfad beinhalten." & vbCrLf
        Meldung &= "Im Zweifelsfall ergänzen: " & vbCrLf
        Meldung &= "'c:\Bilder\'"

        lblHilfe.Text = Meldung

        Protokoll.WriteEntry("Modul Bilder wurde aufgerufen", 999)

        'Feldliste aktualisieren
        If chkLokalDateiBilderWieFeldliste.Checked Then Getcsvdaten()

        'Felder laden
        Felderladen()

        'Felder checken (Enabled-Status)
        CheckBilder()

        'Preview-Label
        Meldung = "Vorschau" & vbCrLf & vbCrLf
        Meldung &= "Bild lokal nicht vorhanden? Wird automatisch von der unten angegebenen Quelle geladen."
        lblVorschauLabel.Text = Meldung
        ' The expression button stays disabled until a preview row exists; it is enabled in
        ' TXTLTabellenfeld_Textchange or after a successful CmdPreislisteVorschau_Click.
        cmdFX_LL.Enabled = False

        'Abgleich von CSV-Datei Feldamen, wenn das Häkchen da ist
        If chkLokalDateiBilderWieFeldliste.Checked Then Lokaldateifelder_anzeigen(False)

        'Eventhandler wieder hinzufügen
        AddHandler chkLokalDateiBilderWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiBilderWieFeldliste_CheckedChanged

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens a file picker for the local image source file and derives the source type from the
    ''' chosen file's extension.
    ''' </summary>
    Private Sub CmdLokaldateiBilder_Click(sender As Object, e As EventArgs) Handles cmdLokaldateiBilder.Click

        Dim FileDialog = New OpenFileDialog
        Dim Extension As String

        Cursor.Current = Cursors.WaitCursor

        ' GetExtension returns the extension with its dot, so "D:\x\liste.xlsx" yields ".XLSX"
        ' after ToUpper; the fallback "CSV" has no dot, matches no Case and therefore lands in
        ' Case Else.
        Try
            'Kann eigentlich nicht passieren. Trotzdem sichern.
            Extension = System.IO.Path.GetExtension(txtLokaldateiBilder.Text).ToUpper

        Catch ex As Exception

            Extension = "CSV"

        End Try

        'Filter und Standarddateiname
        Try
            ' Each case puts the current file type first in the filter list, so the dialog opens
            ' filtered to the type already in use.
            Select Case Extension
                Case ".DBF"
                    FileDialog.Filter = "DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".dbf"
                Case ".CSV"
                    FileDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".csv"
                Case ".TXT"
                    FileDialog.Filter = "TXT Dateien (.txt)|*.txt|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".txt"
                Case ".XLS"
                    FileDialog.Filter = "XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".xls"
                Case ".XLSX"
                    FileDialog.Filter = "XLSX Dateien (.xlsx)|*.xlsx|XLS Dateien (.xls)|*.xls|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".xlsx"
                Case ".MDB"
                    FileDialog.Filter = "MDB Dateien (.mdb)|*.mdb|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|Alle Dateien (*.*)|*.*"
                    FileDialog.DefaultExt = ".mdb"
                Case Else
                    FileDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    ' Unknown or empty extensions keep CSV first in the filter but set no specific
                    ' default extension.
                    FileDialog.DefaultExt = "*.*"
            End Select
        Catch ex As Exception
            FileDialog.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
            FileDialog.DefaultExt = ".csv"
        End Try

        'Verzeichnis
        If File.Exists(txtLokaldateiBilder.Text) Then
            FileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtLokaldateiBilder.Text)
        Else
            Try
                FileDialog.InitialDirectory = Strings.Left(txtLokaldateiBilder.Text, InStrRev(txtLokaldateiBilder.Text, "\"))
            Catch ex As Exception
                ' Only reached if taking that substring throws; "C:\" is then the starting folder.
                FileDialog.InitialDirectory = "C:\"
            End Try

        End If


        FileDialog.Multiselect = False

        Cursor.Current = Cursors.Default

        If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            'Textfeld aktualisieren
            txtLokaldateiBilder.Text = FileDialog.FileName

            'Typ des elementes
            Try
                Extension = System.IO.Path.GetExtension(txtLokaldateiBilder.Text).ToUpper

                ' The leading dot is stripped, so ".XLSX" becomes "XLSX" and is then compared and
                ' stored in lower case as "xlsx".
                If Strings.Left(Extension, 1) = "." Then Extension = Mid(Extension, 2)
                Select Case Extension.ToLower
                    Case "mdb", "csv", "dbf", "txt", "xls", "xlsx"
                        ComboLokaldateiBilderTyp.Text = Extension.ToLower

                    Case Else
                        ' Any extension outside the six supported types, e.g. ".jpg", sets the
                        ' type combo to "csv".
                        ComboLokaldateiBilderTyp.Text = "csv"

                End Select

            Catch ex As Exception

            End Try

            ' Refreshes the type-dependent fields after the path and the type combo have both
            ' changed.
            Dateitypfelder_aktivieren(Me)

        End If


    End Sub

    Private Sub ComboLokaldateiBilderTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboLokaldateiBilderTyp.SelectedIndexChanged
        Dateitypfelder_aktivieren(Me)
    End Sub

    Private Sub ChkNoAbgleichBilder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoAbgleichBilder.CheckedChanged
        Dateitypfelder_aktivieren(Me)
        CheckBilder()

        ' Turning image matching off also closes an open preview table, because a preview has no
        ' purpose once the fields are disabled.
        If chkNoAbgleichBilder.Checked And FrmVorschau.Visible Then FrmVorschau.Close()

    End Sub

    ''' <summary>Überprüft die Einstellungen bzgl. Bilder. Wenn kein Abgleich erfolgen soll, dann sind alle Felder disabled. 
    ''' </summary>
    Sub CheckBilder()

        Dim ctl As Control


        ' Every control whose name starts with TXT, COMBO, CMD or CHK follows chkNoAbgleichBilder;
        ' the checkbox itself is skipped so the user can always switch back.
        For Each ctl In AllControls(Me)
            If ctl.Name.ToUpper.StartsWith("TXT") Or ctl.Name.ToUpper.StartsWith("COMBO") Or _
            ctl.Name.ToUpper.StartsWith("CMD") Or ctl.Name.ToUpper.StartsWith("CHK") Then
                'Die Checkbox selbst bleibt immer freigegeben
                If ctl.Name.ToUpper = "CHKNOABGLEICHBILDER" Then Continue For
                ' Type-dependent enabling is applied afterwards, and only when matching is active,
                ' so it refines the blanket enable rather than undoing a disable.
                ctl.Enabled = Not chkNoAbgleichBilder.Checked

            End If

        Next

        'Dateityp-Abhängige Ausgabe
        If Not chkNoAbgleichBilder.Checked Then Dateitypfelder_aktivieren(Me)

    End Sub

    Private Sub BilderTextchanged(sender As Object, e As EventArgs)

        'Die Vorschau wird nur ausgegeben, wenn die TextBoxfarbe LightGreen ist.

        With DirectCast(sender, TextBox)

            ' Only the marked box is LightGreen, because a double-click resets the previous one to
            ' White; typing in any other image box therefore never refreshes the preview.
            If .BackColor = Color.LightGreen Then TXTLTabellenfeld_Textchange()

        End With

    End Sub

    ''' <summary>
    ''' While dragging text, the caret follows the mouse position via TextBoxCursorPos, and the box
    ''' takes focus, so the later drop inserts at that point.
    ''' </summary>
    Private Sub BilderDRAGOVER(sender As Object, e As DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = e.AllowedEffect
            With DirectCast(sender, TextBox)
                .Select(TextBoxCursorPos(DirectCast(sender, TextBox), e.X, e.Y), 0)
                .SelectionLength = 0
                .Focus()
            End With
        End If

    End Sub

    Private Sub BilderMouseDoubleClick(sender As Object, e As MouseEventArgs)

        'Farbe der Textbox umsetzen und Vorschau anstossen
        MarkierteTextbox.BackColor = Color.White
        DirectCast(sender, TextBox).BackColor = Color.LightGreen
        MarkierteTextbox = DirectCast(sender, TextBox)
        TXTLTabellenfeld_Textchange()

    End Sub

    ''' <summary>
    ''' A dropped field name is inserted at the caret; if the box already has text, a "+" is put in
    ''' front, so dropping "B" into "A" gives "A+B" when the caret is at the end.
    ''' </summary>
    Private Sub BilderDRAGDROP(sender As Object, e As DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.Text) Then

            Dim Text As String
            Text = CStr(e.Data.GetData(DataFormats.StringFormat))

            With CType(sender, System.Windows.Forms.TextBox)

                If .Text.Trim <> "" Then Text = "+" & Text

                .SelectedText = Text

            End With

        End If

    End Sub

    ''' <summary>
    ''' Shows the file named by lblVorschau.Text, which TXTLTabellenfeld_Textchange has just filled
    ''' with the evaluated expression; a missing file shows the KeinBildLogo resource instead.
    ''' </summary>
    Sub Bildvorschau()

        Dim FilePath As String
        FilePath = lblVorschau.Text

        'Wenn kein Bild da ist, dann wird ein anderes Bild angezeigt 
        If Not File.Exists(FilePath) Then

            PBoxVorschau.Image = My.Resources.KeinBildLogo
        Else

            'Workaraund für Windows-Bug.
            'LoadFROMstream MUSS anstatt LoadFROMFile verwendet werden, weil 
            'die übergebene Datei durch Loadfile immer gesperrt wird.
            Try
                ' The old image is kept until the new one is assigned and disposed only
                ' afterwards. The new image is built from an in-memory copy of the bytes, so the
                ' file on disk is not held open by the picture box.
                Dim AltesBild As Image = PBoxVorschau.Image
                PBoxVorschau.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(FilePath)))
                If AltesBild IsNot Nothing Then AltesBild.Dispose()
                PBoxVorschau.BackgroundImage = Nothing
            Catch ex As Exception

                ' A file that exists but cannot be decoded is only logged; the picture box keeps
                ' whatever it showed before.
                Meldung = "Das Bild ist zwar lokal vorhanden, es kann aber nicht angezeigt werden." & vbCrLf
                Meldung &= FilePath & vbCrLf
                Meldung &= ex.Message
                Protokoll.WriteEntryProcedure(Meldung, 999)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Evaluates the marked box's expression against the current preview row and chooses which
    ''' preview control to show.
    ''' </summary>
    Sub TXTLTabellenfeld_Textchange()

        'Vorschau nur durchführen, wenn das Tabellenfenster visible ist.
        lblVorschau.Visible = True
        lblVorschauLabel.Visible = True

        ' Without an open FrmVorschau there is no row to evaluate, so a notice is shown and all
        ' preview controls are hidden.
        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.Visible = True
            lblVorschauLabel.Visible = True
            cmdWebBildVorschau.Visible = False
            PBoxVorschau.Visible = False
            WebBrowser.Visible = False
            lblWebbrowser.Visible = False
            cmdFX_LL.Enabled = False

            Exit Sub

        Else

            ' If the preview form returns no current row, nothing below runs and the labels keep
            ' their previous text.
            LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow()

            If Not IsNothing(LL_CurrentDataRow) Then

                cmdFX_LL.Enabled = True

                Dim Text As String = MarkierteTextbox.Text

                ' An empty expression clears the result and hides every preview control.
                If Text = "" Then
                    lblVorschau.Text = ""
                    cmdWebBildVorschau.Visible = False
                    PBoxVorschau.Visible = False
                    WebBrowser.Visible = False
                    lblWebbrowser.Visible = False

                    Exit Sub

                Else

                    ' LL variables and fields are defined from the current row first, because
                    ' EvaluateExpression resolves field names through them.
                    LL_DefineVars_and_fields(True, "")

                    Try

                        lblVorschau.Text = LL.EvaluateExpression(Text, False)
                        lblVorschau.BackColor = Color.LightGreen

                    Catch ex As Exception

                        ' An evaluation error is shown in the label itself with a LightPink
                        ' background, and the picture and web previews stay hidden.
                        lblVorschau.Text = "FEHLER:" & ex.Message
                        PBoxVorschau.Visible = False
                        cmdWebBildVorschau.Visible = False
                        WebBrowser.Visible = False
                        lblWebbrowser.Visible = False
                        lblVorschau.BackColor = Color.LightPink

                        Exit Sub

                    End Try

                    ' The preview target follows the box name: TXTSWIMAGELOCAL boxes load a local
                    ' picture, TXTSWIMAGEWEB boxes use the browser, and any other image box only
                    ' shows the text.
                    If MarkierteTextbox.Name.ToUpper.StartsWith("TXTSWIMAGELOCAL") Then

                        cmdWebBildVorschau.Visible = False
                        WebBrowser.Visible = False
                        lblWebbrowser.Visible = False

                        PBoxVorschau.Visible = True
                        Bildvorschau()

                    ElseIf MarkierteTextbox.Name.ToUpper.StartsWith("TXTSWIMAGEWEB") Then

                        cmdWebBildVorschau.Visible = True
                        PBoxVorschau.Visible = False
                        lblWebbrowser.Visible = True

                        WebBrowser.Visible = True
                        ' PerformClick runs the web preview button's own click handler, which
                        ' reads the evaluated result from the label.
                        cmdWebBildVorschau.PerformClick()

                    Else

                        PBoxVorschau.Visible = False
                        cmdWebBildVorschau.Visible = False
                        WebBrowser.Visible = False
                        lblWebbrowser.Visible = False


                    End If


                End If

                lblVorschau.Visible = True
                lblVorschauLabel.Visible = True

            End If


        End If

    End Sub

    ''' <summary>
    ''' Reloads the price table preview from the supplier's image source file.
    ''' </summary>
    Private Sub CmdPreislisteVorschau_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreislisteVorschau.Click

        ' Any open preview is closed first, so the table is rebuilt from scratch instead of
        ' showing stale data.
        If FrmVorschau.Visible Then FrmVorschau.Close()

        'Formulardaten aktualisieren, so dass die CSV-Datei auch gleich angepasst wird  
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)

        ' The preview window and the expression button are only activated when Dateieinlesen
        ' reports success.
        If Dateieinlesen(GetQuelldateiCSVIWerte("BILDER", "LIEFERANT")) Then

            FrmVorschau.Show()
            lblVorschau.Visible = True
            lblVorschauLabel.Visible = True

            cmdFX_LL.Enabled = True

        End If

        Cursor.Current = Cursors.Default

    End Sub

End Class
