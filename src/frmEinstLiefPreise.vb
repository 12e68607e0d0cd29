' Edits and stores, per shop customer group, the expressions that map supplier price-list columns
' onto the price fields, and lets the user test each expression against a row of an opened price
' file. Load reads the customer groups from the shop's MySQL table s_core_customergroups into the
' combo. Felderladen then fills the swprice boxes from the Firebird table Feldzuweisungen for the
' key in AktuelleKundengruppe, and FelderSpeichern writes them back under that same key, so a
' group switch must save before the key changes and load after it. Each price box is also written
' on its own when it loses focus. The box held in MarkierteTextbox, shown light green, is the one
' evaluated by List & Label against the preview window's current row and the one opened in the
' expression editor. The local-file settings either come from the form's own parameters or, when
' chkLokalDateiPreiseWieFeldliste is checked, are copied from the main field-list settings and
' locked.
Imports combit.ListLabel19
Imports FirebirdSql.Data.FirebirdClient
Imports SynoNor.mdlAllgemein
Imports SynoNor.mdlFBDatenbank
Imports SynoNor.mdlGlobal
Imports SynoNor.mdlMySQLDatenbank
Imports SynoNor.mdlPureComponentsFB
Imports SynoNor.mdlSynoNor

Public Class FrmEinstLiefPreise

    ''' <summary>
    ''' Box whose expression is previewed and edited. Its light green background marks it, and
    ''' PreisTextchanged tests that colour instead of comparing references. Load sets it to
    ''' txtswprice0 so the double-click and preview handlers have a box to read from the start.
    ''' </summary>
    Dim MarkierteTextbox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Group key whose mappings the boxes currently hold. Felderladen reads under it and
    ''' FelderSpeichern writes under it, so it may only change between a save and a load.
    ''' </summary>
    Dim AktuelleKundengruppe As String = ""
    ''' <summary>
    ''' True while Load runs, so that the combo selection made there does not start a save and
    ''' reload through ComboKundengruppe_SelectedIndexChanged.
    ''' </summary>
    Dim GeradeGeladen As Boolean = False

    ''' <summary>
    ''' The form's parameters and the current group's mappings are saved before the preview is
    ''' closed. After an aborted Load the form is disabled and its empty boxes are not saved.
    ''' Errors while closing the preview are ignored.
    ''' </summary>
    Private Sub FrmEinstLiefPreise_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        If Me.Enabled Then FelderSpeichern()
        If FrmVorschau.Visible Then
            Try
                FrmVorschau.Close()
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fills the group combo, wires the price-box handlers and loads the first group's mappings.
    ''' Each failure jumps or falls through to Abbruch, which disables the form, logs Meldung and
    ''' shows it; only the success path leaves through the Exit Sub before that label.
    ''' </summary>
    Private Sub FrmEinstLiefPreise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mysqlinfo As String = ""


        Cursor.Current = Cursors.WaitCursor
        ' Detached while loading so that restoring the checkbox from stored parameters does not
        ' already run GetCSVDaten; it is reattached only on the success path.
        RemoveHandler chkLokalDateiPreiseWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiPreiseWieFeldliste_CheckedChanged
        GeradeGeladen = True

        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)

        CSVDateicombo_setzen(Me)
        ComboKundengruppe.Items.Clear()
        mysqlinfo = "Select groupkey,description from s_core_customergroups;"
        ' On a failed query only Meldung is set; control then skips the Else block and reaches
        ' Abbruch.
        If Not MySQLFillDataset("customergroups", MysqlDataadapter_S_CORE_customergroups, "", mysqlinfo, "") Then
            Meldung = "Ein Fehler ist aufgetreten: " & vbCrLf
            Meldung &= "Die Verbindung zur Shopware Datenbank ist nicht vorhanden."

        Else
            Try
                Dim row As System.Data.DataRow
                For Each row In MySQLDataset.Tables("customergroups").Rows
                    ComboKundengruppe.Items.Add(row("groupkey").ToString & " - " & row("description").ToString)
                    ' Provisional key from the first group; it is replaced from the combo text
                    ' below.
                    If AktuelleKundengruppe = "" Then AktuelleKundengruppe = row("groupkey").ToString.Trim
                Next row

            Catch ex As Exception
                Meldung = "Ein Fehler ist aufgetreten: " & ex.Message & vbCrLf
                Meldung &= "Die Verbindung zur Shopware Datenbank ist nicht vorhanden."
                GoTo Abbruch
            End Try

            ' Without any group there is nothing to map, so Meldung is set and the code falls
            ' through to Abbruch.
            If ComboKundengruppe.Items.Count = 0 Then
                Meldung = "Es konnten keine Kundengruppen aus dem Shop eingelesen werden - hier wird abgebrochen."
            Else
                Try
                    ' This fires SelectedIndexChanged, which returns at once because GeradeGeladen
                    ' is True.
                    ComboKundengruppe.SelectedIndex = 0
                Catch ex As Exception

                End Try

                Try

                    ' The key is the text before the first dash: for "EK - Retail" InStr gives 4
                    ' and Left takes 3 characters, trimmed to "EK". Without a dash InStr gives 0,
                    ' Left gets length -1 and throws, and the catch falls back to "EK".
                    AktuelleKundengruppe = Microsoft.VisualBasic.Left(ComboKundengruppe.Text, InStr(ComboKundengruppe.Text, "-") - 1).Trim
                Catch ex As Exception
                    AktuelleKundengruppe = "EK"
                End Try

                MarkierteTextbox = txtswprice0
                ' Every control whose name starts with TXTSWPRICE gets drag and drop, save on
                ' leaving, marking on double-click and re-evaluation on change.
                ' txtswpriceordernumber matches this prefix too, so it gets these handlers besides
                ' its own LostFocus handler.
                For Each ctl In AllControls(Me)
                    If ctl.Name.ToUpper.StartsWith("TXTSWPRICE") Then
                        AddHandler ctl.DragDrop, AddressOf PREISDRAGDROP
                        AddHandler ctl.DragOver, AddressOf PREISDRAGOVER
                        AddHandler ctl.LostFocus, AddressOf Preislostfocus
                        AddHandler ctl.MouseDoubleClick, AddressOf PreisMouseDoubleClick
                        AddHandler ctl.TextChanged, AddressOf PreisTextchanged
                        AddHandler ctl.KeyDown, AddressOf Pure_FeldKeyDown
                    End If
                    ' The local-file order-number box accepts drops and can be marked, but it is
                    ' not saved when it loses focus.
                    If ctl.Name.ToUpper = "TXTLOKALDATEIPREISEORDERNUMBER" Then
                        AddHandler ctl.DragDrop, AddressOf PREISDRAGDROP
                        AddHandler ctl.DragOver, AddressOf PREISDRAGOVER

                        AddHandler ctl.KeyDown, AddressOf Pure_FeldKeyDown
                        AddHandler ctl.MouseDoubleClick, AddressOf PreisMouseDoubleClick
                        AddHandler ctl.TextChanged, AddressOf PreisTextchanged
                    End If
                Next ctl

                ' The first tier starts at quantity 1: the box is pinned to "1", locked and
                ' unhooked from Preislostfocus. FelderSpeichern still saves its "1".
                txtswpricefrom0.Enabled = False
                txtswpricefrom0.Text = "1"
                RemoveHandler txtswpricefrom0.LostFocus, AddressOf Preislostfocus

                Meldung = "Hilfe:" & vbCrLf & vbCrLf
                Meldung &= "Ein Doppelclick ändert das Quell-Feld für die Vorschau." & vbCrLf

                lblHilfe.Text = Meldung


                Protokoll.WriteEntry("Modul Preise wurde aufgerufen", 999)
                ' When the local file follows the field list, its settings and order number are
                ' copied in first; Felderladen then leaves the order number alone.
                If chkLokalDateiPreiseWieFeldliste.Checked Then GetCSVDaten()
                Felderladen()
                CheckPreise()

                Meldung = "Vorschau" & vbCrLf & vbCrLf

                lblVorschauLabel.Text = Meldung
                ' CheckPreise may have re-enabled controls, so the expression button, the pinned
                ' tier and the locked local-file fields are set again here.
                cmdFX_LL.Enabled = False
                txtswpricefrom0.Enabled = False
                txtswpricefrom0.Text = "1"
                If chkLokalDateiPreiseWieFeldliste.Checked Then
                    Lokaldateifelder_anzeigen(False)
                End If

                AddHandler chkLokalDateiPreiseWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiPreiseWieFeldliste_CheckedChanged
                GeradeGeladen = False
                Cursor.Current = Cursors.Default
                Exit Sub

            End If

        End If


' Reached from each failure above. The disabled state is what FormClosing checks before saving.
Abbruch:

        Me.Enabled = False

        Cursor.Current = Cursors.Default
        Protokoll.WriteErrorEntry("EinstLiefPreise_Load: " & Meldung)
        MessageBox.Show(Meldung)
        ' Reset here as well, so the flag does not stay set after an abort.
        GeradeGeladen = False
    End Sub

    ''' <summary>
    ''' Opens a file picker preset to the current file. The filter list starts with the current
    ''' extension and the dialog opens in that file's folder; the chosen file's extension then sets
    ''' the type combo.
    ''' </summary>
    Private Sub CmdLokaldateiPreise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLokaldateiPreise.Click
        Dim opf As OpenFileDialog = New OpenFileDialog
        Cursor.Current = Cursors.WaitCursor
        Dim dateityp As String = ""

        Try
            ' GetExtension keeps the dot, e.g. ".XLSX", which the cases below expect. An invalid
            ' path throws and yields "CSV", which matches no case and takes the CSV-first default.
            dateityp = System.IO.Path.GetExtension(txtLokaldateiPreise.Text).ToUpper()

        Catch ex As Exception
            dateityp = "CSV"
        End Try
        Try
            Select Case dateityp
                Case ".DBF"
                    opf.Filter = "DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".dbf"
                Case ".CSV"
                    opf.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".csv"
                Case ".TXT"
                    opf.Filter = "TXT Dateien (.txt)|*.txt|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".txt"
                Case ".XLS"
                    opf.Filter = "XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".xls"
                Case ".XLSX"
                    opf.Filter = "XLSX Dateien (.xlsx)|*.xlsx|XLS Dateien (.xls)|*.xls|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".xlsx"
                Case ".MDB"
                    opf.Filter = "MDB Dateien (.mdb)|*.mdb|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|DBF Dateien (.dbf)|*.dbf|CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = ".mdb"
                Case Else
                    opf.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
                    opf.DefaultExt = "*.*"
            End Select
        Catch ex As Exception
            opf.Filter = "CSV Dateien (.csv)|*.csv|DBF Dateien (.dbf)|*.dbf|TXT Dateien (.txt)|*.txt|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
            opf.DefaultExt = ".csv"
        End Try


        ' For a missing file the folder is everything up to the last backslash. With no backslash
        ' InStrRev gives 0 and the directory becomes empty.
        If System.IO.File.Exists(txtLokaldateiPreise.Text) Then
            opf.InitialDirectory = System.IO.Path.GetDirectoryName(txtLokaldateiPreise.Text)
        Else
            Try
                opf.InitialDirectory = Microsoft.VisualBasic.Strings.Left(txtLokaldateiPreise.Text, InStrRev(txtLokaldateiPreise.Text, "\"))
            Catch ex As Exception
                opf.InitialDirectory = "C:\"
            End Try


        End If
        opf.Multiselect = False

        Cursor.Current = Cursors.Default

        If opf.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLokaldateiPreise.Text = opf.FileName
            Try
                dateityp = System.IO.Path.GetExtension(txtLokaldateiPreise.Text).ToUpper()
                ' Strips the dot, so ".XLSX" becomes "XLSX" and then "xlsx"; any type outside the
                ' list is shown as "csv".
                If Microsoft.VisualBasic.Left(dateityp, 1) = "." Then dateityp = Mid(dateityp, 2)
                Select Case dateityp.ToLower
                    Case "mdb", "csv", "dbf", "txt", "xls", "xlsx"
                        ComboLokaldateiPreiseTyp.Text = dateityp.ToLower
                    Case Else
                        ComboLokaldateiPreiseTyp.Text = "csv"
                End Select
            Catch ex As Exception

            End Try

            Dateitypfelder_aktivieren(Me)

        End If


    End Sub

    Private Sub ComboLokaldateiPreiseTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLokaldateiPreiseTyp.SelectedIndexChanged
        Dateitypfelder_aktivieren(Me)
    End Sub

    ''' <summary>
    ''' Checking the box locks all other inputs through CheckPreise and closes an open preview;
    ''' unchecking unlocks them again.
    ''' </summary>
    Private Sub ChkNoAbgleichPreise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoAbgleichPreise.CheckedChanged
        Dateitypfelder_aktivieren(Me)
        CheckPreise()
        If chkNoAbgleichPreise.Checked And FrmVorschau.Visible Then
            FrmVorschau.Close()

        End If

    End Sub

    ''' <summary>
    ''' Enables every TXT, COMBO, CMD and CHK control exactly when chkNoAbgleichPreise is unchecked.
    ''' The checkbox itself is left out so it can still be unchecked.
    ''' </summary>
    Public Sub CheckPreise()
        Dim ctl0 As Control
        For Each ctl0 In AllControls(Me)
            If (ctl0.Name.ToUpper.StartsWith("TXT") Or ctl0.Name.ToUpper.StartsWith("COMBO") Or ctl0.Name.ToUpper.StartsWith("CMD") Or ctl0.Name.ToUpper.StartsWith("CHK")) _
                AndAlso ctl0.Name.ToUpper <> "CHKNOABGLEICHPREISE" Then ctl0.Enabled = Not chkNoAbgleichPreise.Checked

        Next
        ' The blanket enable above would unlock the first tier, so it is pinned again.
        txtswpricefrom0.Enabled = False
        txtswpricefrom0.Text = "1"

        ' File-type rules are applied on top of the blanket enable only while the form is
        ' unlocked.
        If Not chkNoAbgleichPreise.Checked Then Dateitypfelder_aktivieren(Me)

    End Sub


    ''' <summary>
    ''' Only a change in the marked box, recognised by its light green background, refreshes the
    ''' preview; edits to other boxes do nothing here.
    ''' </summary>
    Private Sub PreisTextchanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If DirectCast(sender, System.Windows.Forms.TextBox).BackColor = Color.LightGreen Then
            TXTLTabellenfeld_Textchange()
        End If
    End Sub

    ''' <summary>
    ''' Accepts only text drags and moves the caret under the mouse while dragging, so that
    ''' PREISDRAGDROP inserts at that spot.
    ''' </summary>
    Private Sub PREISDRAGOVER(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then

            e.Effect = e.AllowedEffect

            'Setzt den Cursor auf die Koordinaten der Maus
            DirectCast(sender, System.Windows.Forms.TextBox).Select(CInt(TextBoxCursorPos(
                                        DirectCast(sender, System.Windows.Forms.TextBox),
                                        e.X, e.Y)), 0)
            DirectCast(sender, System.Windows.Forms.TextBox).SelectionLength = 0
            DirectCast(sender, System.Windows.Forms.TextBox).Focus()

        End If

    End Sub

    ''' <summary>
    ''' Moves the marking: the old box turns white, the clicked one turns light green and becomes
    ''' MarkierteTextbox, and its expression is evaluated at once.
    ''' </summary>
    Private Sub PreisMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MarkierteTextbox.BackColor = Color.White
        DirectCast(sender, System.Windows.Forms.TextBox).BackColor = Color.LightGreen
        MarkierteTextbox = DirectCast(sender, System.Windows.Forms.TextBox)


        TXTLTabellenfeld_Textchange()


    End Sub

    ''' <summary>
    ''' Inserts the dropped text at the caret, replacing any selection. A non-empty box gets a "+"
    ''' before the insert, so dropping Fracht at the end of Netto gives Netto+Fracht; an empty box
    ''' just gets Fracht.
    ''' </summary>
    Private Sub PREISDRAGDROP(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            Dim newtext As String = CStr(e.Data.GetData(DataFormats.StringFormat))
            If DirectCast(sender, System.Windows.Forms.TextBox).Text.Trim <> "" Then newtext = "+" & newtext
            DirectCast(sender, System.Windows.Forms.TextBox).SelectedText = newtext
        End If
    End Sub

    ''' <summary>
    ''' Evaluates the marked box with List &amp; Label against the preview's current row and shows
    ''' the result in lblVorschau. It shows a pink notice when no preview is open, a blank pink
    ''' label for an empty expression, the value in green on success and the error text in pink on
    ''' failure.
    ''' </summary>
    Public Sub TXTLTabellenfeld_Textchange()

        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.BackColor = Color.LightPink

            cmdFX_LL.Enabled = False
            Exit Sub
        End If
        LL19.LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow()
        ' With no current row the label keeps its previous text and colour.
        If IsNothing(LL19.LL_CurrentDataRow) Then Exit Sub

        cmdFX_LL.Enabled = True

        Dim LL_expression As String

        LL_expression = MarkierteTextbox.Text

        If LL_expression = "" Then
            lblVorschau.Text = ""
            lblVorschau.BackColor = Color.LightPink
            Exit Sub
        End If
        LL_DefineVars_and_fields(True, "")

        Try
            lblVorschau.Text = CStr(LL19.LL.EvaluateExpression(LL_expression, False))
            lblVorschau.BackColor = Color.LightGreen
        Catch ex As Exception
            lblVorschau.Text = "FEHLER:" & ex.Message
            lblVorschau.BackColor = Color.LightPink
        End Try

    End Sub

    ''' <summary>
    ''' Closes any open preview, writes the form's parameters and then reads the source file. Only a
    ''' successful read shows the preview and enables the expression editor, and the label stays
    ''' pink until an expression is evaluated.
    ''' </summary>
    Private Sub CmdPreislisteVorschau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreislisteVorschau.Click
        If FrmVorschau.Visible Then
            FrmVorschau.Close()
        End If
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        If Dateieinlesen(GetQuelldateiCSVIWerte("PREISE", "LIEFERANT")) Then
            Cursor.Current = Cursors.Default

            FrmVorschau.Show()

            lblVorschau.BackColor = Color.LightPink

            cmdFX_LL.Enabled = True
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the List &amp; Label expression editor on the marked box and writes the edited
    ''' expression back. Without an open preview it only shows the notice and disables the button.
    ''' </summary>
    Private Sub CmdFX_LL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFX_LL.Click
        Dim Modus As Boolean = False
        Dim LL_expression As String = ""
        Dim varname As String = ""
        Dim LL_FeldTyp As LlFieldType

        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.BackColor = Color.LightPink
            cmdFX_LL.Enabled = False
            Exit Sub
        End If


        LL19.LL.Core.LlSetOption(LlOption.HelpAvailable, 0)
        LL19.LL.Core.LlSetOption(LlOption.SortVariables, 0)
        LL_expression = MarkierteTextbox.Text
        ' The editor's variable name is the box name without its TXT prefix: "txtswprice3" gives
        ' "swprice3". The upper-cased form is passed when the fields are defined.
        varname = MarkierteTextbox.Name
        If varname.ToUpper.StartsWith("TXT") Then
            varname = Mid(varname, 4)
        End If

        LL_FeldTyp = CType(&H10000000, LlFieldType)
        LL_DefineVars_and_fields(True, varname.ToUpper)
        ' The mode flag is True only if any fields were defined.
        If LL19.LL.Fields.Count > 0 Then
            Modus = True
        Else
            Modus = False
        End If

        Try
            ' If the dialog throws, the assignment is skipped and the box keeps its text.
            LL19.LL.Core.LlDlgEditLine(Me.Handle, LL_expression, LL_FeldTyp, varname, Modus)
            MarkierteTextbox.Text = LL_expression
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboKundengruppe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboKundengruppe.SelectedIndexChanged

        ' During Load the combo is set in code, and the boxes are still empty then.
        If GeradeGeladen Then Exit Sub

        ' Saves under the old key before the key is switched. Reversing these steps would store
        ' the old group's boxes under the new group.
        FelderSpeichern()
        ' The key is the text before the first dash, as in Load.
        AktuelleKundengruppe = Microsoft.VisualBasic.Left(ComboKundengruppe.Text, InStr(ComboKundengruppe.Text, "-") - 1).Trim
        Felderladen()

    End Sub


    ''' <summary>
    '''     Die inhalte der Preisfelder werden bei Änderung der Kundengruppe nachgeladen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Felderladen()

        Dim sql As String
        Dim Kundengruppe As String
        Dim Felder As New List(Of String)
        Dim field As String
        Dim feldwert As String

        Kundengruppe = AktuelleKundengruppe

        ' An empty key loads nothing and leaves the boxes as they are.
        If Not Kundengruppe = "" Then
            ' Quotes are doubled for the SQL literal: O'K becomes O''K.
            Kundengruppe = Kundengruppe.Replace("'", "''")

            sql = "Select Feldname,Feldzuweisung from Feldzuweisungen where (ZielTABELLE='s_articles_prices' ) " &
                  "and Kundengruppe='" & Kundengruppe.ToString & "';"


            FBFillDataset("Feldzuweisungen_sarticlesprices", FBDataAdapter_FELDZUWEISUNGEN_sarticlesprices, "", sql, "", FB_CON_LieferantTabelle, Nothing)
            Me.Cursor = Cursors.WaitCursor

            ' A group without mappings is seeded. Six names for each of ten tiers give 60 rows
            ' holding only name and group. One update then sets the target table, type DOUBLE,
            ' length 10 and cleared flags on all of that group's swprice rows.
            If FBDataset.Tables("Feldzuweisungen_sarticlesprices").Rows.Count = 0 Then
                ' Default einsetzen
                Felder.Clear()
                For j As Integer = 0 To 9
                    Felder.Add("swpricefrom" & j.ToString)
                    Felder.Add("swpriceto" & j.ToString)
                    Felder.Add("swprice" & j.ToString)
                    Felder.Add("swpricepseudo" & j.ToString)
                    Felder.Add("swpricepercent" & j.ToString)
                    Felder.Add("swpricebase" & j.ToString)
                Next

                For Each field In Felder
                    sql = "INSERT INTO Feldzuweisungen (Feldname,KUNDENGRUPPE) values ("
                    sql &= "'" & field & "',"
                    'SW = Shopware
                    sql &= "'" & Kundengruppe.ToString & "');"
                    FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
                Next field

                sql = "Update Feldzuweisungen set "
                sql &= "ZIELTABELLE='s_articles_prices',"
                sql &= "Feldzuweisung='',"
                sql &= "Feldtyp='DOUBLE',"
                sql &= "Feldlaenge=10,"
                sql &= "FELDNOUPDATE='False',"
                sql &= "GESPERRT='False',"
                sql &= "INAKTIV='False',"
                sql &= "INVISIBLE=0,"
                sql &= "PFLICHT='False',"
                sql &= "UNTERSCHIED='False' "
                sql &= " where Feldname STARTING WITH 'swprice' and Kundengruppe='" & Kundengruppe.ToString & "';"
                FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")

                sql = "Select Feldname,Feldzuweisung from Feldzuweisungen where ZielTABELLE='s_articles_prices' and Kundengruppe='" & Kundengruppe.ToString & "';"


                ' Re-read so the loop below sees the seeded rows.
                FBFillDataset("Feldzuweisungen_sarticlesprices", FBDataAdapter_FELDZUWEISUNGEN_sarticlesprices, "", sql, "", FB_CON_LieferantTabelle, Nothing)

            End If

            For Each ctrl As Control In AllControls(Me)
                If ctrl.GetType().ToString() = "Windows.Forms.TextBox" Then
                    If DirectCast(ctrl, System.Windows.Forms.TextBox).Name.ToUpper.StartsWith("SWPRICE") Then DirectCast(ctrl, PureComponents.EntrySet.Controls.EditBox).Text = ""
                End If
            Next


            ' Each row goes to its box by name; names with no case here, such as the swpriceto and
            ' swpricepercent rows, are not shown.
            For Each row As System.Data.DataRow In FBDataset.Tables("Feldzuweisungen_sarticlesprices").Rows

                field = StringNOTDBNull(row.Item("FELDNAME"), "").ToLower
                feldwert = StringNOTDBNull(row.Item("Feldzuweisung"), "")

                Select Case field
                    Case "swpricefrom0"
                        TXTswpricefrom0.Text = feldwert
                    Case "swpricefrom1"
                        TXTswpricefrom1.Text = feldwert
                    Case "swpricefrom2"
                        TXTswpricefrom2.Text = feldwert
                    Case "swpricefrom3"
                        TXTswpricefrom3.Text = feldwert

                    Case "swpricefrom4"
                        TXTswpricefrom4.Text = feldwert
                    Case "swpricefrom5"
                        TXTswpricefrom5.Text = feldwert
                    Case "swpricefrom6"
                        TXTswpricefrom6.Text = feldwert
                    Case "swpricefrom7"
                        TXTswpricefrom7.Text = feldwert

                    Case "swpricefrom8"
                        TXTswpricefrom8.Text = feldwert

                    Case "swpricefrom9"
                        TXTswpricefrom9.Text = feldwert

                    Case "swprice0"
                        TXTswprice0.Text = feldwert
                    Case "swprice1"
                        TXTswprice1.Text = feldwert
                    Case "swprice2"
                        TXTswprice2.Text = feldwert
                    Case "swprice3"
                        TXTswprice3.Text = feldwert
                    Case "swprice4"
                        TXTswprice4.Text = feldwert
                    Case "swprice5"
                        TXTswprice5.Text = feldwert
                    Case "swprice6"
                        TXTswprice6.Text = feldwert
                    Case "swprice7"
                        TXTswprice7.Text = feldwert
                    Case "swprice8"
                        TXTswprice8.Text = feldwert

                    Case "swprice9"
                        TXTswprice9.Text = feldwert
                    Case "swpricepseudo0"
                        TXTswpricepseudo0.Text = feldwert
                    Case "swpricepseudo1"
                        TXTswpricepseudo1.Text = feldwert
                    Case "swpricepseudo2"
                        TXTswpricepseudo2.Text = feldwert
                    Case "swpricepseudo3"
                        TXTswpricepseudo3.Text = feldwert
                    Case "swpricepseudo4"
                        TXTswpricepseudo4.Text = feldwert
                    Case "swpricepseudo5"
                        TXTswpricepseudo5.Text = feldwert
                    Case "swpricepseudo6"
                        TXTswpricepseudo6.Text = feldwert
                    Case "swpricepseudo7"
                        TXTswpricepseudo7.Text = feldwert
                    Case "swpricepseudo8"
                        TXTswpricepseudo8.Text = feldwert

                    Case "swpricepseudo9"
                        TXTswpricepseudo9.Text = feldwert
                    Case "swpricebase0"
                        TXTswpricebase0.Text = feldwert
                    Case "swpricebase1"
                        TXTswpricebase1.Text = feldwert
                    Case "swpricebase2"
                        TXTswpricebase2.Text = feldwert
                    Case "swpricebase3"
                        TXTswpricebase3.Text = feldwert
                    Case "swpricebase4"
                        TXTswpricebase4.Text = feldwert
                    Case "swpricebase5"
                        TXTswpricebase5.Text = feldwert
                    Case "swpricebase6"
                        TXTswpricebase6.Text = feldwert
                    Case "swpricebase7"
                        TXTswpricebase7.Text = feldwert
                    Case "swpricebase8"
                        TXTswpricebase8.Text = feldwert

                    Case "swpricebase9"
                        TXTswpricebase9.Text = feldwert

                End Select
            Next

            ' When the order number belongs to this form, its rows without a group are deleted
            ' first. The following first-row read can then only return a row tied to some group,
            ' though the group is not checked.
            If Not chkLokalDateiPreiseWieFeldliste.Checked Then
                sql = "delete from Feldzuweisungen where feldname='swpriceordernumber' and Kundengruppe is null;"
                FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")

                sql = "Select first 1 Feldzuweisung from Feldzuweisungen where feldname='swpriceordernumber';"
                TXTswpriceordernumber.Text = FBGetOneStringValue(sql, "", FB_CON_LieferantTabelle)
            End If

            ' Any stored tier-0 value is overridden, because the first tier is pinned to 1.
            TXTswpricefrom0.Text = "1"
            TXTswpricefrom0.Enabled = False

        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    '''     Speichern der Preisfelder bei Wechsel zur nächsten Kundengruppe
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FelderSpeichern()

        Dim sql As String
        Dim werte As String = ""
        Dim Kundengruppe As String
        Dim KgID As Long

        Kundengruppe = AktuelleKundengruppe

        ' An empty key is saved as "EK".
        If Kundengruppe = "" Then Kundengruppe = "EK"
        Kundengruppe = Kundengruppe.Replace("'", "''")

        ' txtswpriceordernumber also matches the prefix below, so it is saved per group here as
        ' well.
        For Each ctl In AllControls(Me)
            ' alle textboxen mit name swprice* durchsuchen und werte auslesen
            If ctl.Name.ToUpper.StartsWith("TXTSWPRICE") Then
                Try
                    werte = DirectCast(ctl, System.Windows.Forms.TextBox).Text
                Catch ex As Exception

                End Try

                werte = Replacestr(werte, "'", "''")

                ' schauen ob der swprice name schon vorhanden ist
                sql = "Select ID from Feldzuweisungen where Feldzuweisungen.feldname='" & Microsoft.VisualBasic.Mid(ctl.Name, 4).ToLower & "' and" & " Kundengruppe='" & Kundengruppe.ToString & "';"
                KgID = FBGetIDVALUE(sql, FB_CON_LieferantTabelle)

                ' An ID above zero counts as an existing row and is updated. Otherwise a full row
                ' is inserted with the same defaults as the seed in Felderladen.
                If KgID > 0 Then
                    sql = "update Feldzuweisungen set Feldzuweisung='" & werte & "' where id = " & KgID.ToString & ";"
                Else
                    sql = "INSERT INTO Feldzuweisungen (Feldname,KUNDENGRUPPE,ZIELTABELLE,Feldzuweisung,Feldtyp,Feldlaenge,FELDNOUPDATE,GESPERRT,INAKTIV,INVISIBLE,PFLICHT,UNTERSCHIED) values ("
                    sql &= "'" & Microsoft.VisualBasic.Mid(ctl.Name, 4).ToLower & "',"
                    sql &= "'" & Kundengruppe.ToString & "',"
                    'SW = Shopware
                    sql &= "'s_articles_prices',"
                    sql &= "'" & werte & "',"
                    sql &= "'DOUBLE',"
                    sql &= "10,"
                    sql &= "'False',"
                    sql &= "'False',"
                    sql &= "'False',"
                    sql &= "0,"
                    sql &= "'False',"
                    sql &= "'False' "
                    sql &= ");"
                End If


                FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
            End If


        Next

        ' The order number is then written to every swpriceordernumber row, whatever its group,
        ' and only when the box is not blank, so clearing the box keeps the stored value.
        If Not TXTswpriceordernumber.Text.Trim = "" Then
            sql = "update Feldzuweisungen set Feldzuweisung='" & TXTswpriceordernumber.Text.Replace("'", "''") & "' where " &
                      "Feldzuweisungen.feldname='" & "swpriceordernumber" & "';"
            FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
        End If


    End Sub


    ''' <summary>
    ''' Checked: the shared field-list settings are copied in and locked. Unchecked: the fields are
    ''' unlocked, and the type rules run again because unlocking enables all of them whatever the
    ''' type.
    ''' </summary>
    Private Sub ChkLokalDateiPreiseWieFeldliste_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLokalDateiPreiseWieFeldliste.CheckedChanged
        ' Wenn chkLokalDateiFeldlisteWieHaupt angeklickt wurde: Die Eingabefelder für die lokale Feldliste sperren
        Dateitypfelder_aktivieren(Me)

        If chkLokalDateiPreiseWieFeldliste.Checked Then
            GetCSVDaten()
        Else
            Lokaldateifelder_anzeigen(True)
            Dateitypfelder_aktivieren(Me)
        End If


    End Sub


    ''' <summary>
    ''' Locks or unlocks all local-file inputs together with the order-number box, which is filled
    ''' from the field list while locked.
    ''' </summary>
    Public Sub Lokaldateifelder_anzeigen(ByVal darstellen As Boolean)
        txtLokaldateiPreise.Enabled = darstellen
        ComboLokaldateiPreiseTyp.Enabled = darstellen
        txtLOKALDATEIPREISETRENNER.Enabled = darstellen
        chkLokaldateiPreiseHasHeader.Enabled = darstellen
        txtLOKALDATEIPREISEQUOTE.Enabled = darstellen
        ComboLOKALDATEIPREISECode.Enabled = darstellen
        ComboLOKALDATEIPREISEVAR.Enabled = darstellen
        txtswpriceordernumber.Enabled = darstellen

    End Sub

    ''' <summary>
    ''' Writes one box as soon as it loses focus, with the same find, then update or insert, as
    ''' FelderSpeichern. The group comes from the combo text, upper-cased, rather than from
    ''' AktuelleKundengruppe. Errors are logged and not shown.
    ''' </summary>
    Private Sub Preislostfocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim sql As String = ""
        Dim werte As String = ""
        Dim Kundengruppe As String = ""
        Dim SID_hersteller As Long = 0

        Dim ctlName As String = ""

        Dim Message As String = DirectCast(sender, System.Windows.Forms.TextBox).Text

        ctlName = DirectCast(sender, System.Windows.Forms.TextBox).Name

        werte = Replace(Message, "'", "''")

        Kundengruppe = UCase(Trim(Microsoft.VisualBasic.Left(ComboKundengruppe.Text, InStr(ComboKundengruppe.Text, "-") - 1)))
        Kundengruppe = Kundengruppe.Replace("'", "''")

        Try

            sql = "Select ID from Feldzuweisungen where Feldzuweisungen.feldname='" & Microsoft.VisualBasic.Mid(ctlName, 4).ToLower & "' and Kundengruppe='" & Kundengruppe.ToString & "';"
            SID_hersteller = FBGetIDVALUE(sql, FB_CON_LieferantTabelle)
            If SID_hersteller > 0 Then
                sql = "update Feldzuweisungen set Feldzuweisung='" & werte & "' where id = " & SID_hersteller.ToString & ";"
            Else
                sql = "INSERT INTO Feldzuweisungen (Feldname,KUNDENGRUPPE,ZIELTABELLE,Feldzuweisung,Feldtyp,Feldlaenge,FELDNOUPDATE,GESPERRT,INAKTIV,INVISIBLE,PFLICHT,UNTERSCHIED) values ("
                sql &= "'" & Microsoft.VisualBasic.Mid(ctlName, 4).ToLower & "',"
                sql &= "'" & Kundengruppe.ToString & "',"
                sql &= "'s_articles_prices',"
                'SW = Shopware
                sql &= "'" & werte & "',"
                sql &= "'DOUBLE',"
                sql &= "10,"
                sql &= "'False',"
                sql &= "'False',"
                sql &= "'False',"
                sql &= "0,"
                sql &= "'False',"
                sql &= "'False' "
                sql &= ");"

            End If

            FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")

        Catch ex As Exception
            Meldung = "Fehler beim Schreiben der Preisfelder in die Datenbank: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try


    End Sub

    ''' <summary>
    ''' Writes the order number to every swpriceordernumber row, whatever its group; unlike
    ''' FelderSpeichern it also writes a blank value.
    ''' </summary>
    Private Sub Txtswpriceordernumber_LostFocus(sender As Object, e As EventArgs) Handles txtswpriceordernumber.LostFocus
        Dim sql As String = "update Feldzuweisungen set Feldzuweisung='" & TXTswpriceordernumber.Text.Replace("'", "''") & "' where " &
                      "Feldzuweisungen.feldname='" & "swpriceordernumber" & "';"

        FBExecuteSQLNonQuery(sql, FB_CON_LieferantTabelle, "")
    End Sub

    ''' <summary>
    ''' Copies the main field list's local-file settings, the LOKALDATEIFELDER parameters, into the
    ''' price inputs and then locks them.
    ''' </summary>
    Public Sub GetCSVDaten()
        Dim sql As String = ""
        ' The type combo's handler is detached so setting its text does not run
        ' Dateitypfelder_aktivieren while the other values are still being filled; it is
        ' reattached at the end.
        RemoveHandler ComboLokaldateiPreiseTyp.SelectedIndexChanged, AddressOf ComboLokaldateiPreiseTyp_SelectedIndexChanged
        txtLokaldateiPreise.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ComboLokaldateiPreiseTyp.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        txtLOKALDATEIPREISETRENNER.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        chkLokaldateiPreiseHasHeader.Checked = CBool(FBGetProgrammParameter("LOKALDATEIFELDERHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        txtLOKALDATEIPREISEQUOTE.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ComboLOKALDATEIPREISECode.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ComboLOKALDATEIPREISEVAR.Text = CStr(FBGetProgrammParameter("LOKALDATEIFELDERVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        ' The order number comes from the s_articles_details ordernumber mapping, not from the
        ' price rows.
        sql = "Select Feldzuweisung from Feldzuweisungen where " &
        "feldname='ordernumber' and zieltabelle='s_articles_details';"
        TXTswpriceordernumber.Text = FBGetOneStringValue(sql, "", FB_CON_LieferantTabelle)

        Lokaldateifelder_anzeigen(False)
        AddHandler ComboLokaldateiPreiseTyp.SelectedIndexChanged, AddressOf ComboLokaldateiPreiseTyp_SelectedIndexChanged

    End Sub

End Class
