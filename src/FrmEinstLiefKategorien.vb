Imports System.IO
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Seite "Kategorien" der Lieferanteneinstellungen: Quelldatei der Kategorien (LOKALDATEIKATEGORIEN…
''' oder die der Feldliste), NOABGLEICHKATEGORIEN, KATNOUPDATE, KATTREETRENNER und die Formeln
''' swcatordernumber, swcatID1-6 und swcattree1-6 (Feldzuweisungen, Zieltabelle s_categories), so wie
''' sie der Abgleich liest.
''' </summary>
Public Class FrmEinstLiefKategorien

    ''' <summary>
    ''' Adapter number handed to FBFillDataset when Felderladen fills the table
    ''' "Feldzuweisungen_scategories" in FBDataset.
    ''' </summary>
    Private Const FBDataAdapter_FELDZUWEISUNGEN_scategories As Integer = 910

    ''' <summary>Das grün markierte Formelfeld, das die Vorschau und der Formeleditor zeigen.</summary>
    Private MarkierteTextbox As TextBox

    ''' <summary>
    ''' The screen parameters are written first, then every formula box via FelderSpeichern, so text
    ''' typed since the last LostFocus is also stored. After that the preview is closed, with any
    ''' error on closing ignored, and the shop category window is closed if it is loaded.
    ''' </summary>
    Private Sub FrmEinstLiefKategorien_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        FelderSpeichern()
        If FrmVorschau.Visible Then
            Try
                FrmVorschau.Close()
            Catch ex As Exception
            End Try
        End If
        If FormIsLoaded("frmEinstLief_s_categories") Then FrmEinstLief_s_categories.Close()
    End Sub

    Private Sub FrmEinstLiefKategorien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The handler is attached again only at the end of Load, after all values, the field list
        ' data and the enable states are in place.
        Cursor.Current = Cursors.WaitCursor
        ' Beim Laden der Werte nicht schon die Feldliste übernehmen
        RemoveHandler chkLokalDateiKategorienWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiKategorienWieFeldliste_CheckedChanged
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        CSVDateicombo_setzen(Me)

        ' The formula boxes are found by name prefix at run time. Each one gets drag-and-drop
        ' insertion, double-click to mark it for the preview, saving on LostFocus and a preview
        ' refresh on TextChanged.
        For Each c As Control In Formelfelder()
            AddHandler c.DragDrop, AddressOf KategorieDragDrop
            AddHandler c.DragOver, AddressOf KategorieDragOver
            AddHandler c.MouseDoubleClick, AddressOf KategorieMouseDoubleClick
            AddHandler c.LostFocus, AddressOf Kategorielostfocus
            AddHandler c.TextChanged, AddressOf KategorieTextchanged
            AddHandler c.KeyDown, AddressOf Pure_FeldKeyDown
        Next
        ' Controls(key) searches only the form's direct children, unlike AllControls. The starting
        ' marked box must therefore sit directly on the form, or MarkierteTextbox stays Nothing.
        MarkierteTextbox = CType(Controls("txtswcattree1"), TextBox)
        MarkierteTextbox.BackColor = Color.LightGreen

        Meldung = "Hilfe:" & vbCrLf & vbCrLf
        Meldung &= "Je Kategorie 1-6 entweder die ID der Kategorie im Shop oder den Kategoriebaum angeben; ist eine ID-Formel gesetzt, gilt sie." & vbCrLf & vbCrLf
        Meldung &= "Der Kategoriebaum beginnt mit der obersten Kategorie des Shops (z.B. Root>Deutsch>Spielzeug>Bälle); fehlende Kategorien legt der Abgleich an." & vbCrLf & vbCrLf
        Meldung &= "Ein Doppelclick ändert das Quell-Feld für die Vorschau."
        lblHilfe.Text = Meldung

        Protokoll.WriteEntry("Modul Kategorien wurde aufgerufen", 999)

        ' Getcsvdaten runs before Felderladen. With "wie Feldliste" set, Felderladen skips
        ' txtswcatordernumber, so the copied order number formula is not overwritten by the
        ' s_categories row.
        If chkLokalDateiKategorienWieFeldliste.Checked Then Getcsvdaten()
        Felderladen()
        CheckKategorien()
        TXTLTabellenfeld_Textchange()
        If chkLokalDateiKategorienWieFeldliste.Checked Then Lokaldateifelder_anzeigen(False)
        AddHandler chkLokalDateiKategorienWieFeldliste.CheckedChanged, AddressOf ChkLokalDateiKategorienWieFeldliste_CheckedChanged
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>Die Formelfelder: txtswcatordernumber, txtswcatID1-6, txtswcattree1-6 (Feldname = Name ohne "txt").</summary>
    Private Function Formelfelder() As List(Of TextBox)
        ' The case-insensitive prefix TXTSWCAT selects the boxes. FeldSpeichern and Felderladen
        ' both rely on the box name being "txt" plus the Feldname in Feldzuweisungen.
        Return AllControls(Me).OfType(Of TextBox).Where(Function(t) t.Name.ToUpper.StartsWith("TXTSWCAT")).ToList
    End Function

    ''' <summary>Die Felder der Quelldatei (Parameter LOKALDATEIKATEGORIEN…), ohne "wie Feldliste".</summary>
    Private Function Quelldateifelder() As List(Of Control)
        ' The "wie Feldliste" checkbox is left out so that Lokaldateifelder_anzeigen(False) never
        ' disables the very checkbox that unlocks the fields again.
        Return AllControls(Me).Cast(Of Control).Where(Function(c) (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox) AndAlso
            c.Name.ToUpper.Contains("LOKALDATEIKATEGORIEN") AndAlso Not c.Name.ToUpper.EndsWith("WIEFELDLISTE")).ToList
    End Function

    Private Sub CmdLokaldateiKategorien_Click(sender As Object, e As EventArgs) Handles cmdLokaldateiKategorien.Click
        Using Dialog As New OpenFileDialog With {.Multiselect = False,
            .Filter = "CSV Dateien (.csv)|*.csv|TXT Dateien (.txt)|*.txt|DBF Dateien (.dbf)|*.dbf|XLS Dateien (.xls)|*.xls|XLSX Dateien (.xlsx)|*.xlsx|MDB Dateien (.mdb)|*.mdb|Alle Dateien (*.*)|*.*"}
            ' The dialog starts in the folder of the current file only when that file exists.
            If File.Exists(txtLokaldateiKategorien.Text) Then Dialog.InitialDirectory = Path.GetDirectoryName(txtLokaldateiKategorien.Text)
            If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtLokaldateiKategorien.Text = Dialog.FileName
            ' Unbekannte Endungen gelten als csv
            Dim Typ As String = Path.GetExtension(Dialog.FileName).TrimStart("."c).ToLower
            ' Example: "Preise.XLSX" gives "xlsx" and is kept. "daten.gz" or a name without an
            ' extension gives "gz" or "", and the type falls back to "csv".
            ComboLokaldateiKategorienTyp.Text = If({"mdb", "csv", "dbf", "txt", "xls", "xlsx"}.Contains(Typ), Typ, "csv")
            Dateitypfelder_aktivieren(Me)
        End Using
    End Sub

    Private Sub ComboLokaldateiKategorienTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLokaldateiKategorienTyp.SelectedIndexChanged
        Dateitypfelder_aktivieren(Me)
    End Sub

    Private Sub ChkNoAbgleichKategorien_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoAbgleichKategorien.CheckedChanged
        CheckKategorien()
        If chkNoAbgleichKategorien.Checked AndAlso FrmVorschau.Visible Then FrmVorschau.Close()
    End Sub

    ''' <summary>Ohne Kategorienabgleich sind alle Eingaben gesperrt (außer diesem Haken).</summary>
    Public Sub CheckKategorien()
        For Each c As Control In AllControls(Me)
            ' Every control whose name starts with TXT, COMBO, CMD or CHK is switched, including
            ' all buttons. Labels and other controls keep their state.
            If {"TXT", "COMBO", "CMD", "CHK"}.Any(Function(p) c.Name.ToUpper.StartsWith(p)) AndAlso c.Name.ToUpper <> "CHKNOABGLEICHKATEGORIEN" Then
                c.Enabled = Not chkNoAbgleichKategorien.Checked
            End If
        Next
        ' The blanket enable above would undo the narrower rules, so they are applied again:
        ' fields that depend on the file type, and the locked source fields under "wie Feldliste".
        If Not chkNoAbgleichKategorien.Checked Then
            Dateitypfelder_aktivieren(Me)
            If chkLokalDateiKategorienWieFeldliste.Checked Then Lokaldateifelder_anzeigen(False)
        End If
    End Sub

    Private Sub ChkLokalDateiKategorienWieFeldliste_CheckedChanged(sender As Object, e As EventArgs) Handles chkLokalDateiKategorienWieFeldliste.CheckedChanged
        If chkLokalDateiKategorienWieFeldliste.Checked Then
            Getcsvdaten()
        Else
            ' Die übernommenen Werte bleiben stehen, sie sind nur wieder änderbar
            Lokaldateifelder_anzeigen(True)
            ' Lokaldateifelder_anzeigen(True) enables every source field whatever the file type
            ' is. Dateitypfelder_aktivieren restores the type-dependent states afterwards.
            Dateitypfelder_aktivieren(Me)
        End If
    End Sub

    ''' <summary>Übernimmt die Quelldatei der Feldliste (LOKALDATEIFELDER…) und deren Artikelnummer-Formel.</summary>
    Public Sub Getcsvdaten()
        For Each c As Control In Quelldateifelder()
            ' The control name is cut from "LOKALDATEI" onward, upper-cased, and KATEGORIEN is
            ' replaced by FELDER. Example: ComboLokaldateiKategorienTyp becomes
            ' LOKALDATEIKATEGORIENTYP, which becomes LOKALDATEIFELDERTYP. Quelldateifelder
            ' guarantees that the substring is present, so InStr is at least 1.
            Dim Name As String = Mid(c.Name, InStr(c.Name.ToUpper, "LOKALDATEI")).ToUpper.Replace("KATEGORIEN", "FELDER")
            If TypeOf c Is CheckBox Then
                ' CheckBoxes are read as BOOLEAN parameters and all other source controls as
                ' STRING.
                CType(c, CheckBox).Checked = CBool(FBGetProgrammParameter(Name, FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
            Else
                c.Text = CStr(FBGetProgrammParameter(Name, FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
            End If
        Next
        ' The field list's ordernumber formula (target table s_articles_details) is copied into
        ' this page's order number box.
        txtswcatordernumber.Text = FBGetOneStringValue("Select Feldzuweisung from Feldzuweisungen where feldname='ordernumber' and zieltabelle='s_articles_details';", "", FB_CON_LieferantTabelle)
        Lokaldateifelder_anzeigen(False)
    End Sub

    Public Sub Lokaldateifelder_anzeigen(darstellen As Boolean)
        For Each c As Control In Quelldateifelder()
            c.Enabled = darstellen
        Next
        ' The order number box is locked together with the source fields because under "wie
        ' Feldliste" it holds the copied formula.
        txtswcatordernumber.Enabled = darstellen
    End Sub

    Public Sub Felderladen()
        ' Every s_categories row is loaded. Rows whose Feldname matches no box on the form are
        ' skipped below.
        FBFillDataset("Feldzuweisungen_scategories", FBDataAdapter_FELDZUWEISUNGEN_scategories, "",
                      "Select Feldname,Feldzuweisung from Feldzuweisungen where Zieltabelle='s_categories';", "", FB_CON_LieferantTabelle, Nothing)
        Dim Felder As List(Of TextBox) = Formelfelder()
        For Each Zeile As DataRow In FBDataset.Tables("Feldzuweisungen_scategories").Rows
            ' Example: FELDNAME "swcatID3" finds txtswcatID3, ignoring case. A DBNull name becomes
            ' "txt", which matches no box.
            Dim Feld As TextBox = Felder.Find(Function(t) t.Name.Equals("txt" & StringNOTDBNull(Zeile("FELDNAME"), ""), StringComparison.OrdinalIgnoreCase))
            ' Bei "wie Feldliste" steht dort schon die Artikelnummer der Feldliste
            If Feld Is Nothing OrElse (Feld Is txtswcatordernumber AndAlso chkLokalDateiKategorienWieFeldliste.Checked) Then Continue For
            Feld.Text = StringNOTDBNull(Zeile("FELDZUWEISUNG"), "")
        Next
    End Sub

    ''' <summary>Schreibt die Formel eines Feldes in seine Zeile von Feldzuweisungen (s_categories).</summary>
    Private Sub FeldSpeichern(Feld As TextBox)
        ' This is an UPDATE only. A box without an existing s_categories row in Feldzuweisungen
        ' writes nothing. The parameter is upper-cased to match upper(Feldname).
        Using cmd As New FbCommand("Update Feldzuweisungen set Feldzuweisung=@Feldzuweisung where Zieltabelle='s_categories' and upper(Feldname)=@Feldname;", FB_CON_LieferantTabelle)
            cmd.Parameters.AddWithValue("@Feldzuweisung", Feld.Text)
            ' Mid from position 4 drops "txt", so txtswcatID2 becomes "SWCATID2".
            cmd.Parameters.AddWithValue("@Feldname", Mid(Feld.Name, 4).ToUpper)
            FBExecuteQueryWithParameter(cmd)
        End Using
    End Sub

    Public Sub FelderSpeichern()
        ' Each box is written with its own UPDATE. Under "wie Feldliste" this includes the copied
        ' order number formula, which then lands in the s_categories row.
        For Each Feld As TextBox In Formelfelder()
            FeldSpeichern(Feld)
        Next
    End Sub

    Private Sub Kategorielostfocus(sender As Object, e As EventArgs)
        ' Each formula box stores itself when it loses focus, so changes persist without closing
        ' the form.
        FeldSpeichern(CType(sender, TextBox))
    End Sub

    Private Sub KategorieTextchanged(sender As Object, e As EventArgs)
        ' Only the marked box drives the preview. Edits in the other boxes are just saved.
        If sender Is MarkierteTextbox Then TXTLTabellenfeld_Textchange()
    End Sub

    Private Sub KategorieMouseDoubleClick(sender As Object, e As MouseEventArgs)
        ' The green highlight moves to the double-clicked box, then its formula is evaluated.
        MarkierteTextbox.BackColor = Color.White
        MarkierteTextbox = CType(sender, TextBox)
        MarkierteTextbox.BackColor = Color.LightGreen
        TXTLTabellenfeld_Textchange()
    End Sub

    ''' <summary>Beim Ziehen aus der Vorschau folgt die Einfügestelle der Maus.</summary>
    Private Sub KategorieDragOver(sender As Object, e As DragEventArgs)
        ' Only text drags get an effect. Anything else keeps the default effect None, so no drop
        ' is offered.
        If Not e.Data.GetDataPresent(DataFormats.Text) Then Exit Sub
        e.Effect = e.AllowedEffect
        With CType(sender, TextBox)
            ' DragEventArgs gives screen coordinates. TextBoxCursorPos turns them into a character
            ' index, and a zero-length selection there puts the caret where the drop will insert.
            .Select(TextBoxCursorPos(CType(sender, TextBox), e.X, e.Y), 0)
            .Focus()
        End With
    End Sub

    ''' <summary>Ein gezogenes Feld wird an ein vorhandenes mit "+" angehängt.</summary>
    Private Sub KategorieDragDrop(sender As Object, e As DragEventArgs)
        If Not e.Data.GetDataPresent(DataFormats.Text) Then Exit Sub
        Dim Einfuegen As String = CStr(e.Data.GetData(DataFormats.StringFormat))
        With CType(sender, TextBox)
            ' Example: a box holding "A" with the caret at the end, plus a dropped "B", gives
            ' "A+B". An empty or blank box receives "B" without a "+".
            If .Text.Trim <> "" Then Einfuegen = "+" & Einfuegen
            .SelectedText = Einfuegen
        End With
    End Sub

    ''' <summary>
    ''' Wertet das markierte Feld für die aktuelle Zeile der Vorschau aus. Einen Kategoriebaum prüft sie
    ''' wie der Abgleich: ohne Trennzeichen, oder wenn der Baum es nicht enthält, wird nichts zugeordnet.
    ''' </summary>
    Public Sub TXTLTabellenfeld_Textchange()
        ' The label starts pink and turns green only after every check has passed, so each early
        ' exit leaves it pink.
        lblVorschau.BackColor = Color.LightPink
        If Not FormIsVisible("frmVorschau") Then
            lblVorschau.Text = "<KEINE KATEGORIENTABELLE GEÖFFNET!>"
            cmdFX_LL.Enabled = False
            Exit Sub
        End If
        ' The current row of the preview is stored for the evaluation. Without a row the old label
        ' text stays, now on pink.
        LL19.LL_CurrentDataRow = FrmVorschau.GetCurrentVorschauDataRow()
        If IsNothing(LL19.LL_CurrentDataRow) Then Exit Sub
        cmdFX_LL.Enabled = True
        lblVorschau.Text = ""
        If MarkierteTextbox.Text = "" Then Exit Sub

        ' The variables and fields are defined before evaluating. Any exception from the
        ' evaluation is shown as "FEHLER:" plus its message.
        LL_DefineVars_and_fields(True, "")
        Try
            lblVorschau.Text = StringNOTDBNull(LL19.LL.EvaluateExpression(MarkierteTextbox.Text, False), "")
        Catch ex As Exception
            lblVorschau.Text = "FEHLER:" & ex.Message
            Exit Sub
        End Try

        ' The tree checks apply only to txtswcattree boxes with a non-blank result. Example: with
        ' the separator ">", "Root>Deutsch>Spielzeug" turns green, while "Spielzeug" gets the
        ' missing-separator error. A blank result turns green.
        If MarkierteTextbox.Name.ToUpper.StartsWith("TXTSWCATTREE") AndAlso lblVorschau.Text.Trim <> "" Then
            If txtKatTreeTrenner.Text.Trim = "" Then
                lblVorschau.Text = "FEHLER:Es ist kein Trennzeichen für den Kategoriebaum angegeben."
                Exit Sub
            End If
            If InStr(lblVorschau.Text, txtKatTreeTrenner.Text) = 0 Then
                lblVorschau.Text = "FEHLER:Im Kategoriebaum: " & lblVorschau.Text & " ist das Trennzeichen: " & txtKatTreeTrenner.Text & " nicht enthalten."
                Exit Sub
            End If
        End If
        lblVorschau.BackColor = Color.LightGreen
    End Sub

    Private Sub TxtKatTreeTrenner_TextChanged(sender As Object, e As EventArgs) Handles txtKatTreeTrenner.TextChanged
        ' The separator changes the outcome of the tree check, so the preview is re-evaluated. The
        ' guard covers TextChanged firing before Load has set MarkierteTextbox.
        If Not IsNothing(MarkierteTextbox) Then TXTLTabellenfeld_Textchange()
    End Sub

    Private Sub CmdPreislisteVorschau_Click(sender As Object, e As EventArgs) Handles cmdPreislisteVorschau.Click
        ' An open preview is closed first so the file is read afresh.
        If FrmVorschau.Visible Then FrmVorschau.Close()
        ' Die Datei wird mit den Werten gelesen, die auf dem Bildschirm stehen
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        ' The preview is shown, and the editor button enabled, only when Dateieinlesen reports
        ' success.
        If Dateieinlesen(GetQuelldateiCSVIWerte("KATEGORIEN", "LIEFERANT")) Then
            FrmVorschau.Show()
            cmdFX_LL.Enabled = True
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CmdFX_LL_Click(sender As Object, e As EventArgs) Handles cmdFX_LL.Click
        ' Without a preview, this call sets the "no table" message and disables the button.
        If Not FormIsVisible("frmVorschau") Then
            TXTLTabellenfeld_Textchange()
            Exit Sub
        End If
        Dim Formel As String = MarkierteTextbox.Text
        ' The box name without "txt", for example "swcattree1", is used upper-cased for the field
        ' definitions and as given for the editor.
        Dim Feldname As String = Mid(MarkierteTextbox.Name, 4)
        LL_DefineVars_and_fields(True, Feldname.ToUpper)
        Try
            ' If the editor throws, the box keeps its old text.
            LL19.LL.Core.LlDlgEditLine(Me.Handle, Formel, combit.ListLabel19.LlFieldType.Text, Feldname, LL19.LL.Fields.Count > 0)
            MarkierteTextbox.Text = Formel
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Zeigt den Kategoriebaum des Shops (mit den IDs) in einem eigenen Fenster.</summary>
    Private Sub CmdShopKategorien_Click(sender As Object, e As EventArgs) Handles cmdShopKategorien.Click
        ' BringToFront brings an already open window forward, since Show alone may leave it behind
        ' other windows.
        FrmEinstLief_s_categories.Show()
        FrmEinstLief_s_categories.BringToFront()
    End Sub

End Class
