' Edits the watermark settings (text and/or logo, position, transparency, font, colour, scale,
' grey conversion) and shows their effect on a sample picture. Several zero-sized text boxes hold
' positions, font and colours as strings. Load fills the controls via Pure_Formularfelder_Laden
' under "LIEFPARAMETER" and applies defaults, and FormClosing writes them back. Almost every
' change ends in cmdVorschauAktualisieren.PerformClick, whose handler copies the current settings
' into Wasserzeichen and shows the result of WasserzeichenEinbinden in PBBild. Pictures are
' decoded from byte arrays read into memory, and replaced preview images are disposed.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Public Class FrmEinstLiefWasserzeichen
    '
    Dim WasserzeichenBilddatei As String = ""
    ''' <summary>
    ''' Folder under CommonAppDataFolder, set and created if missing during Load, which must run
    ''' before the standard-image button builds a path from it.
    ''' </summary>
    Dim WasserzeichenTempOrdner As String = ""
    '
    Private Sub CmdWatermark_Graphic_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWatermark_Graphic_Logo.Click
        Dim Dlg_Oeffnen As New OpenFileDialog
        Cursor.Current = Cursors.WaitCursor
        Dim Extension As String = ""

        Try
            ' GetExtension keeps the dot, so "C:\logo.png" gives ".PNG" and puts PNG first in the
            ' filter; an empty path gives "" and a path that makes GetExtension throw gives "jpg",
            ' and neither matches a case, so both fall to the JPG-first filter.
            Extension = Path.GetExtension(txtWatermark_Graphic_Logo.Text).ToUpper
        Catch ex As Exception
            Extension = "jpg"
        End Try
        Try
            Select Case Extension
                Case ".PNG" : Dlg_Oeffnen.Filter = "PNG Dateien (.png)|*.png|JPG Dateien (.jpg)|*.jpg|BMP Dateien (*.bmp)|*.bmp|GIF Dateien (*.gif)|*.gif" : Dlg_Oeffnen.DefaultExt = ".png"
                Case ".BMP" : Dlg_Oeffnen.Filter = "BMP Dateien (*.bmp)|*.bmp|PNG Dateien (.png)|*.png|JPG Dateien (.jpg)|*.jpg|GIF Dateien (*.gif)|*.gif" : Dlg_Oeffnen.DefaultExt = ".bmp"
                Case ".GIF" : Dlg_Oeffnen.Filter = "GIF Dateien (*.gif)|*.gif|BMP Dateien (*.bmp)|*.bmp|PNG Dateien (.png)|*.png|JPG Dateien (.jpg)|*.jpg" : Dlg_Oeffnen.DefaultExt = ".gif"
                Case Else : Dlg_Oeffnen.Filter = "JPG Dateien (.jpg)|*.jpg|PNG Dateien (.png)|*.png|BMP Dateien (*.bmp)|*.bmp|GIF Dateien (*.gif)|*.gif" : Dlg_Oeffnen.DefaultExt = ".jpg"
            End Select

        Catch ex As Exception
            Dlg_Oeffnen.Filter = "JPG Dateien (.jpg)|*.jpg|PNG Dateien (.png)|*.png|BMP Dateien (*.bmp)|*.bmp|GIF Dateien (*.gif)|*.gif"
            Dlg_Oeffnen.DefaultExt = ".jpg"
        End Try
        If File.Exists(txtWatermark_Graphic_Logo.Text) = True Then
            Dlg_Oeffnen.InitialDirectory = System.IO.Path.GetDirectoryName(txtWatermark_Graphic_Logo.Text)
        Else
            Try
                ' For a missing file the text up to the last backslash is used, e.g.
                ' "D:\Bilder\alt.png" gives "D:\Bilder\"; with no backslash InStrRev returns 0 and
                ' the directory becomes an empty string.
                Dlg_Oeffnen.InitialDirectory = Strings.Left(txtWatermark_Graphic_Logo.Text, InStrRev(txtWatermark_Graphic_Logo.Text, "\"))
            Catch ex As Exception
                Dlg_Oeffnen.InitialDirectory = "C:\"
            End Try
        End If
        Dlg_Oeffnen.Multiselect = False

        Cursor.Current = Cursors.Default
        If Dlg_Oeffnen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtWatermark_Graphic_Logo.Text = Dlg_Oeffnen.FileName
            ' The old logo is cleared first so a file that fails to decode leaves no logo rather
            ' than the previous one, and the refresh below then turns USE_GRAPHIC off.
            PBoxWZB.Image = Nothing
            If File.Exists(Dlg_Oeffnen.FileName) = True Then
                Try
                    ' The bytes are read completely before decoding, so the picture box holds a
                    ' memory stream rather than an open handle on the logo file.
                    PBoxWZB.Image = Bitmap.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(Dlg_Oeffnen.FileName)))
                Catch ex As Exception
                    MessageBox.Show("Kann das Bild nicht laden...")
                End Try
            End If
            cmdVorschauAktualisieren.PerformClick()
        End If
    End Sub
    Private Sub FrmEinstLiefWasserzeichen_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the form fields under the same key Load reads them from, before the preview window
        ' and images are released.
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        If FrmVorschau.Visible Then FrmVorschau.Close()
        If PBOriginal.Image IsNot Nothing Then PBOriginal.Image.Dispose() : PBOriginal.Image = Nothing
        Try
            ' Deletion errors are ignored so closing never fails because the temporary file is in
            ' use or already gone.
            If File.Exists(WasserzeichenBilddatei) Then Kill(WasserzeichenBilddatei)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmEinstLiefWasserzeichen_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' These storage text boxes get zero size unless IsIde returns True, but keep their text,
        ' which the handlers below read and write.
        If IsIde() = False Then txtWatermark_Text_Position.Size = New System.Drawing.Size(0, 0)
        If IsIde() = False Then txtWatermark_Text_Font.Size = New System.Drawing.Size(0, 0)
        If IsIde() = False Then txtWatermark_Text_Fontcolor.Size = New System.Drawing.Size(0, 0)
        If IsIde() = False Then txtWatermark_Graphic_Transparency_Color.Size = New System.Drawing.Size(0, 0)
        If IsIde() = False Then txtWatermark_Graphic_Position.Size = New System.Drawing.Size(0, 0)
        If IsIde() = False Then lblVorschauBildlink.Size = New System.Drawing.Size(0, 0)
        'musterbild laden
        PBOriginal.Image = My.Resources.SynoNor
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        ' Defaults are applied only where loading left a field empty; the position default "5"
        ' selects the radio buttons ending in 5 in the loop below.
        If StringNOTDBNull(txtWatermark_Graphic_Position.Text, "") = "" Then txtWatermark_Graphic_Position.Text = "5"
        If ComboWatermark_Graphic_Transparency.Text = "" Then ComboWatermark_Graphic_Transparency.Text = "75%"

        If txtWatermark_Text.Text = "" Then txtWatermark_Text.Text = "NorsaRel"
        If txtWatermark_Text_Font.Text = "" Then txtWatermark_Text_Font.Text = "Arial; 9,75pt"
        If txtWatermark_Text_Fontcolor.Text = "" Then txtWatermark_Text_Fontcolor.Text = "-16777216"
        If txtWatermark_Text_Position.Text = "" Then txtWatermark_Text_Position.Text = "5"
        If ComboWatermark_Text_Transparency.Text = "" Then ComboWatermark_Text_Transparency.Text = "75%"
        Try
            ' Font and colour are applied inside one Try, so a font string that String2Font cannot
            ' read also skips the colour.
            txtWatermark_Text.Font = String2Font(txtWatermark_Text_Font.Text)
            ' The stored colour, as the sync reads it in Wasserzeichen_Initialisieren
            txtWatermark_Text.ForeColor = Color.FromArgb(CInt(txtWatermark_Text_Fontcolor.Text))
        Catch ex As Exception
        End Try

        If txtWatermark_Graphic_Transparency_Color.Text = "" Then txtWatermark_Graphic_Transparency_Color.Text = "0"
        ' No Try here: a stored colour text that CInt cannot convert raises an exception in Load.
        pbWatermark_Graphic_TransparencyColor.BackColor = Color.FromArgb(CInt(txtWatermark_Graphic_Transparency_Color.Text))

        'tempordner_hauptmodul
        ' Return Directory Information for temporäre Daten des Moduls 
        WasserzeichenTempOrdner = CommonAppDataFolder() & "\TEMP_ARTIKEL"
        If My.Computer.FileSystem.DirectoryExists(WasserzeichenTempOrdner) = False Then
            My.Computer.FileSystem.CreateDirectory(WasserzeichenTempOrdner)
        End If
        'alle Radiobuttons die jeweils als Nicht für die jeweilige Position
        For Each ctl As Control In AllControls(Me)
            If ctl.Name.ToUpper.StartsWith("RADWZTPOSITION") Then
                If ctl.Name.ToUpper.EndsWith(txtWatermark_Text_Position.Text) Then
                    CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = True
                Else
                    CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = False
                End If

            End If
            If ctl.Name.ToUpper.StartsWith("RADWZBPOSITION") Then
                If ctl.Name.ToUpper.EndsWith(txtWatermark_Graphic_Position.Text) Then
                    CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = True
                Else
                    CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = False
                End If

            End If

            ' Click handlers are attached in code, so the one-of-group behaviour depends on these
            ' names starting with RADWZT or RADWZB.
            If ctl.Name.ToUpper.StartsWith("RADWZT") Then AddHandler ctl.Click, AddressOf WZT_RAD_CLICK
            If ctl.Name.ToUpper.StartsWith("RADWZB") Then AddHandler ctl.Click, AddressOf WZB_RAD_CLICK
        Next
        Try
            PBoxWZB.Image = Nothing
            ' A missing or unreadable stored logo is silently ignored and leaves PBoxWZB empty.
            If File.Exists(txtWatermark_Graphic_Logo.Text) = True Then
                PBoxWZB.Image = Bitmap.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(txtWatermark_Graphic_Logo.Text)))
            End If
        Catch ex As Exception
        End Try
        cmdVorschauAktualisieren.PerformClick()
        Protokoll.WriteEntry("Modul Wasserzeichen wurde aufgerufen", 999)
    End Sub
    Private Sub CmdVorschauStandardbild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVorschauStandardbild.Click
        'Akuelles Bild löschen, dann Standardbild laden
        If PBOriginal.Image IsNot Nothing Then PBOriginal.Image.Dispose() : PBOriginal.Image = Nothing

        WasserzeichenBilddatei = WasserzeichenTempOrdner & "\BILD.JPG"
        Try
            ' Kill throws when BILD.JPG does not exist, which the empty Catch absorbs.
            Kill(WasserzeichenBilddatei)
        Catch ex As Exception
        End Try

        PBOriginal.Image = My.Resources.SynoNor
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub WZT_RAD_CLICK(sender As Object, e As System.EventArgs)
        Dim temp As String = ""
        ' The position is the last character of the sender's name, e.g. "radWZTPosition7" gives
        ' "7"; this is the single character stored in txtWatermark_Text_Position and matched again
        ' in Load.
        temp = Strings.Right(CType(sender, PureComponents.EntrySet.Controls.RadioButton).Name.ToUpper, 1)
        For Each ctl In AllControls(Me)
            ' Both tests run for every control, so exactly the RADWZT buttons ending with that
            ' character end up checked.
            If ctl.Name.ToUpper.StartsWith("RADWZT") And Not ctl.Name.ToUpper.EndsWith(temp) Then CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = False
            If ctl.Name.ToUpper.StartsWith("RADWZT") And ctl.Name.ToUpper.EndsWith(temp) Then CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = True
        Next
        txtWatermark_Text_Position.Text = temp
        ' The preview is redrawn only while the text watermark is enabled, as a hidden text
        ' position does not change the result.
        If chkWatermark_use_Text.Checked Then cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub WZB_RAD_CLICK(sender As Object, e As System.EventArgs)
        Dim temp As String = ""
        temp = Strings.Right(CType(sender, PureComponents.EntrySet.Controls.RadioButton).Name.ToUpper, 1)
        For Each ctl In AllControls(Me)
            If ctl.Name.ToUpper.StartsWith("RADWZB") And Not ctl.Name.ToUpper.EndsWith(temp) Then CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = False
            If ctl.Name.ToUpper.StartsWith("RADWZB") And ctl.Name.ToUpper.EndsWith(temp) Then CType(ctl, PureComponents.EntrySet.Controls.RadioButton).Checked = True
        Next
        txtWatermark_Graphic_Position.Text = temp
        ' As for the text group, only a graphic watermark that is switched on triggers a redraw.
        If chkWatermark_use_Graphic.Checked Then cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub CmdSchriftart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchriftart.Click
        FontDialog.ShowColor = True
        FontDialog.Font = txtWatermark_Text.Font
        FontDialog.Color = txtWatermark_Text.ForeColor
        ' Any result other than Cancel is accepted.
        If FontDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtWatermark_Text.Font = FontDialog.Font
            txtWatermark_Text.ForeColor = FontDialog.Color
            ' An ARGB value of -1 gets a black background in the text box and every other colour a
            ' white one.
            If FontDialog.Color.ToArgb = -1 Then
                txtWatermark_Text.BackColor = Color.Black
            Else
                txtWatermark_Text.BackColor = Color.White
            End If
            ' Font and colour are kept as strings in the storage text boxes; Load and the preview
            ' turn the font string back with String2Font.
            txtWatermark_Text_Font.Text = Font2String(FontDialog.Font)
            txtWatermark_Text_Fontcolor.Text = CStr(FontDialog.Color.ToArgb)
            cmdVorschauAktualisieren.PerformClick()
        End If
    End Sub
    Private Sub CmdVorschauBildLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVorschauBildLaden.Click
        Dim Dlg_Oeffnen As New OpenFileDialog

        ' Same starting-folder logic as the logo dialog, using the last preview picture's path as
        ' stored in lblVorschauBildlink.
        If File.Exists(lblVorschauBildlink.Text) = True Then
            Dlg_Oeffnen.InitialDirectory = System.IO.Path.GetDirectoryName(lblVorschauBildlink.Text)
        Else
            Try
                Dlg_Oeffnen.InitialDirectory = Strings.Left(lblVorschauBildlink.Text, InStrRev(lblVorschauBildlink.Text, "\"))
            Catch ex As Exception
                Dlg_Oeffnen.InitialDirectory = "C:\"
            End Try
        End If

        Dlg_Oeffnen.Filter = "JPG Dateien (.jpg)|*.jpg|PNG Dateien (.png)|*.png"
        Dlg_Oeffnen.Multiselect = False
        ' Only JPG and PNG are offered here, unlike the four types of the logo dialog.
        If Dlg_Oeffnen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(Dlg_Oeffnen.FileName) = False Then
                MessageBox.Show("Kann das Bild nicht finden...")
                Exit Sub
            End If

            ' Read through memory so the chosen file stays unlocked; the previous image is
            ' disposed only after the new one has been decoded.
            Dim NeuesBild As Image
            Try
                NeuesBild = Bitmap.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(Dlg_Oeffnen.FileName)))
            Catch ex As Exception
                MessageBox.Show("Kann das Bild nicht laden...")
                Exit Sub
            End Try
            'akutelles Bild freigeben
            If PBOriginal.Image IsNot Nothing Then PBOriginal.Image.Dispose() : PBOriginal.Image = Nothing
            PBOriginal.Image = NeuesBild
            cmdVorschauAktualisieren.PerformClick()
            ' The path is recorded only after the picture decoded and the preview was redrawn.
            lblVorschauBildlink.Text = Dlg_Oeffnen.FileName
        End If
    End Sub
    Private Sub CmdVorschauAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVorschauAktualisieren.Click
        'prüfen ob nötige felder ausgefüllt sind, sonst gibts vcp absturz
        If ComboWatermark_Text_Transparency.Text = "" OrElse PBOriginal.Image Is Nothing Then Exit Sub

        ' The text box's font is rebuilt from the stored string before the text box itself is
        ' handed over as WATERMARK_TEXT.
        txtWatermark_Text.Font = String2Font(txtWatermark_Text_Font.Text)
        'wasserzeichenklasse lokaler variablen übergeben
        With Wasserzeichen
            .TEXT_TRANSPARENCY = ComboWatermark_Text_Transparency.Text
            .WATERMARK_TEXT = txtWatermark_Text
            .TEXT_POSITION = txtWatermark_Text_Position.Text
            ' Clones give Wasserzeichen its own bitmaps, so disposing or replacing the displayed
            ' pictures does not affect them.
            .Originalbild = CType(PBOriginal.Image.Clone, Bitmap)
            If Not IsNothing(PBoxWZB.Image) Then
                .LOGOBILD = CType(PBoxWZB.Image.Clone, Bitmap)
            Else
                .LOGOBILD = Nothing
            End If
            .GRAPHIC_TRANSPARENCY_COLOR = pbWatermark_Graphic_TransparencyColor.BackColor
            .GRAPHIC_TRANSPARENCY = ComboWatermark_Graphic_Transparency.Text
            .GRAPHIC_POSITION = txtWatermark_Graphic_Position.Text
            .GRAPHIC_CONVERT2GREY = chkWatermark_Graphic_Convert2Grey.Checked
            ' Convert.ToInt32 rounds a decimal to the nearest even integer, e.g. 2.5 becomes 2 and
            ' 3.5 becomes 4.
            .GRAPHIC_SCALE = Convert.ToInt32(NUDWatermark_Graphic_Scale.Value)

            ' The graphic is used only when enabled and a logo is actually loaded, so a failed
            ' logo load never reaches WasserzeichenEinbinden.
            If (chkWatermark_use_Graphic.Checked) And Not IsNothing(PBoxWZB.Image) Then .USE_GRAPHIC = True Else .USE_GRAPHIC = False
            If chkWatermark_use_Text.Checked Then .USE_TEXT = True Else .USE_TEXT = False


        End With
        'aufruf des algo mit lokalen variablen aus der klasse wasserzeichen
        PBBild.Image = WasserzeichenEinbinden()
        'Textfont egal ob ja oder nein wieder uminterpretieren...
        txtWatermark_Text.Font = String2Font(txtWatermark_Text_Font.Text)
    End Sub
    Private Sub TxtWatermark_Text_LostFocus(sender As Object, e As System.EventArgs) Handles txtWatermark_Text.LostFocus
        ' TextChanged already redraws on every keystroke; this redraws once more when the box
        ' loses focus.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub ComboWatermark_Text_Transparency_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboWatermark_Text_Transparency.SelectedIndexChanged
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub PbWatermark_Graphic_TransparencyColor_Click(sender As Object, e As System.EventArgs) Handles pbWatermark_Graphic_TransparencyColor.Click
        Dim Dlg_Colors As New ColorDialog
        Dlg_Colors.Color = pbWatermark_Graphic_TransparencyColor.BackColor
        If Dlg_Colors.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pbWatermark_Graphic_TransparencyColor.BackColor = Dlg_Colors.Color
            ' The colour is kept as its ARGB integer in text form, the same form Load converts
            ' back with CInt.
            txtWatermark_Graphic_Transparency_Color.Text = CStr(pbWatermark_Graphic_TransparencyColor.BackColor.ToArgb)
            ' Forces an immediate repaint so the new colour swatch is visible before the preview
            ' is rebuilt.
            pbWatermark_Graphic_TransparencyColor.Refresh()
            cmdVorschauAktualisieren.PerformClick()
        End If
    End Sub
    Private Sub ChkWatermark_use_Text_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkWatermark_use_Text.CheckedChanged
        ' Toggling the text watermark redraws at once; the position buttons rely on this box to
        ' decide whether to redraw.
        cmdVorschauAktualisieren.PerformClick()

    End Sub
    Private Sub ChkWatermark_use_Graphic_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkWatermark_use_Graphic.CheckedChanged
        ' USE_GRAPHIC is recomputed on each refresh, so unchecking removes the logo even if one is
        ' loaded.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub ChkWatermark_Graphic_Convert2Grey_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkWatermark_Graphic_Convert2Grey.CheckedChanged
        ' Grey conversion is passed as GRAPHIC_CONVERT2GREY on the next refresh.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub ComboWatermark_Graphic_Transparency_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboWatermark_Graphic_Transparency.SelectedIndexChanged
        ' The percentage text is passed as GRAPHIC_TRANSPARENCY unchanged.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub NUDWatermark_Graphic_Scale_ValueChanged(sender As Object, e As System.EventArgs) Handles NUDWatermark_Graphic_Scale.ValueChanged
        ' Each step of the up-down control triggers a full preview rebuild.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    Private Sub TxtWatermark_Text_TextChanged(sender As Object, e As System.EventArgs) Handles txtWatermark_Text.TextChanged
        ' Also fires when Load assigns the default text; the refresh then returns early if the
        ' text transparency combo is still empty at that point.
        cmdVorschauAktualisieren.PerformClick()
    End Sub
    '
End Class
