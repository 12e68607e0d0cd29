''' <summary>
''' Edits settings kept under the "APPPARAMETER" group: Pure_Formularfelder_Laden is called on load
''' and Pure_Formularfelder_Schreiben on closing. txtDBZugriffsart holds the access mode that both
''' sides share. The two radio-button handlers write "EMBEDDED" or "FBSERVER" into it and enable or
''' disable the server IP and port boxes. On load it is read back to restore the radios and those
''' boxes. The preview-position button writes its parameters at once, apart from the closing call.
''' </summary>
Public Class FrmEinstAllgNorsaRel
    Private Sub FrmEinstNorsaRel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
    End Sub
    Private Sub FrmEinstNorsaRel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)

        ' Outside the IDE the mode box is shrunk to zero size rather than removed, so it still
        ' holds the mode text that the handlers below set and read.
        If IsIde() = False Then
            txtDBZugriffsart.Size = New Size(0, 0)
        End If

        ' A value other than the two known strings, such as an empty one, matches no case and
        ' leaves the radios and the IP and port boxes as designed.
        Select Case txtDBZugriffsart.Text
            Case "EMBEDDED"
                radDBZugriffEmbedded.Checked = True
                RadDBZugriffFBServer.Checked = False
                txtDBServerIP.Enabled = False
                txtDBServerPort.Enabled = False
            Case "FBSERVER"
                radDBZugriffEmbedded.Checked = False
                RadDBZugriffFBServer.Checked = True
                txtDBServerIP.Enabled = True
                txtDBServerPort.Enabled = True
        End Select

        ' Starts the button in the neutral colour; the click handler turns it light green, so
        ' green shows a reset was done while this form was open.
        Me.cmdVorschaufensterposition.Style.BackColor = SystemColors.Control
        Protokoll.WriteEntry("Modul Einstellungen SynoNor wurde aufgerufen", 999)

    End Sub

    Private Sub CmdSLHintergrundbild_Click(sender As Object, e As EventArgs) Handles cmdSLHintergrundbild.Click
        Dim MyDialog As OpenFileDialog = New OpenFileDialog
        MyDialog.DefaultExt = "jpg"
        ' A missing or empty path fails Exists, so the dialog then opens at C:\.
        If System.IO.File.Exists(txtSLHintergrundbild.Text) Then
            MyDialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtSLHintergrundbild.Text)
        Else
            MyDialog.InitialDirectory = "C:\"
        End If
        MyDialog.Filter = "JPG Dateien (*.jpg)|*.jpg|BMP Dateien (*.bmp)|*.bmp"
        MyDialog.Multiselect = False

        If (MyDialog.ShowDialog() = DialogResult.OK) Then
            txtSLHintergrundbild.Text = MyDialog.FileName
        End If
        MyDialog.Dispose()
    End Sub

    Private Sub RadDBZugriffEmbedded_Click(sender As Object, e As EventArgs) Handles radDBZugriffEmbedded.Click
        txtDBZugriffsart.Text = "EMBEDDED"
        txtDBServerIP.Enabled = False
        txtDBServerPort.Enabled = False
    End Sub

    Private Sub RadDBZugriffFBServer_Click(sender As Object, e As EventArgs) Handles RadDBZugriffFBServer.Click
        txtDBZugriffsart.Text = "FBSERVER"
        txtDBServerIP.Enabled = True
        txtDBServerPort.Enabled = True
    End Sub

    Private Sub ChkShopcacheNieLeeren_CheckedChanged(sender As Object, e As EventArgs) Handles chkShopcacheNieLeeren.CheckedChanged
        ' Checking the box disables the interval control and its label; unchecking enables them
        ' again.
        NudShopcacheLeerenAlleX.Enabled = Not chkShopcacheNieLeeren.Checked
        lblSopcacheLeerenAlleX.Enabled = Not chkShopcacheNieLeeren.Checked
    End Sub

    Private Sub CmdVorschaufensterposition_Click(sender As Object, e As EventArgs) Handles cmdVorschaufensterposition.Click
        ' Resets to left 10, top 10, height 200 and width 200.
        FBSetProgrammParameter("frmVorschau_left", FBProgramParameterType.INTEGER, 10, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_top", FBProgramParameterType.INTEGER, 10, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_height", FBProgramParameterType.INTEGER, 200, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_width", FBProgramParameterType.INTEGER, 200, "APPPARAMETER", Nothing)
        MessageBox.Show("Die Position für das Vorschaufenster wurde zurückgesetzt.")
        Me.cmdVorschaufensterposition.Style.BackColor = Color.LightGreen
    End Sub

    Private Sub ChkMaxDebug_CheckedChanged(sender As Object, e As EventArgs) Handles chkMaxDebug.CheckedChanged
        If chkMaxDebug.Checked = True Then
            ' Only two levels are set here: 10 when checked, 0 otherwise.
            Protokoll_Protokollierstufe = 10
        Else
            Protokoll_Protokollierstufe = 0
        End If
    End Sub
End Class
