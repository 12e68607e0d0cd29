''' <summary>
''' Anmeldung: verbindet die Hauptdatenbank, prüft die Lizenz, liest die Startparameter und
''' öffnet nach richtigem Anmeldenamen und Kennwort (SLANMELDENAME / SLKENNWORT) oder bei
''' SLAUTOLOGON das Hauptfenster.
''' </summary>
Public Class FrmLogin

    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order matters: start parameters, then the connection string, then the main database,
        ' which the later parameter reads need. If the database fails, Programm_Abbruch is called.
        Programmstartparameter_Einlesen(My.Application.CommandLineArgs)

        FB_Database_Connectionstring()
        FrmSplashScreen.PBarFortschrittPlus()
        If Not FBHauptdatenbankOeffnen() Then
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Programm_Abbruch()
        End If
        FrmSplashScreen.PBarFortschrittPlus()

        ' MAXDEBUG raises the logging level to 10.
        If CBool(FBGetProgrammParameter("MAXDEBUG", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)) Then Protokoll_Protokollierstufe = 10

        Lizenzcheck()
        FrmSplashScreen.PBarFortschrittPlus()

        txtAnmeldename.Text = CStr(FBGetProgrammParameter("SLANMELDENAME", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
    End Sub

    Private Sub FrmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With SLAUTOLOGON the password check is skipped entirely.
        If CBool(FBGetProgrammParameter("SLAUTOLOGON", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)) Then
            Protokoll.WriteEntry("Automatische Anmeldung (SLAutologon).", 999)
            Anmelden()
        Else
            txtKennwort.Focus()
        End If
    End Sub

    ''' <summary>Der Anmeldename zählt ohne Rücksicht auf Groß-/Kleinschreibung, das Kennwort genau.</summary>
    Public Function AnmeldungGueltig(Anmeldename As String, Kennwort As String) As Boolean
        Dim SollName As String = CStr(FBGetProgrammParameter("SLANMELDENAME", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Dim SollKennwort As String = CStr(FBGetProgrammParameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing))
        ' Example: "  Admin " matches a stored "admin" after Trim and the case-insensitive
        ' compare. The password is not trimmed.
        Return String.Compare(Anmeldename.Trim, SollName.Trim, True) = 0 AndAlso Kennwort = SollKennwort
    End Function

    Private Sub CmdAnmelden_Click(sender As Object, e As EventArgs) Handles cmdAnmelden.Click
        If Not AnmeldungGueltig(txtAnmeldename.Text, txtKennwort.Text) Then
            lblMeldung.Text = "Anmeldename oder Kennwort ist falsch."
            Protokoll.WriteEntry("Anmeldung abgelehnt für: " & txtAnmeldename.Text, 999)
            ' The wrong password is selected so the user can simply type over it.
            txtKennwort.SelectAll()
            txtKennwort.Focus()
            Exit Sub
        End If
        Protokoll.WriteEntry("Anmeldung erfolgreich: " & txtAnmeldename.Text, 999)
        Anmelden()
    End Sub

    Private Sub Anmelden()
        lblMeldung.Text = ""
        FrmSplashScreen.Hide()
        FrmHauptform.Show()
        ' The update check runs only after the main window is visible.
        If CBool(FBGetProgrammParameter("SLCheckforUpdates", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)) Then FrmHauptform.Programmversion_pruefen(True)
    End Sub

    Private Sub CmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Programm_Beenden()
    End Sub

End Class
