''' <summary>
''' Hosts a supplier's settings pages as one borderless, docked MDI child at a time. On load it
''' reads the supplier name, opens the supplier table for the current supplier ID and shows the
''' general page, or disables every page button except exit if the table cannot be opened. Each
''' button hands a form name to Open_MDIForm_by_Name, which swaps the child held in the shared
''' Einstform. The SQL view page is refused until a password dialog, opened by double-clicking a
''' picture box, returns OK and sets SQLFreischaltung. Closing tears down the preview, the child
''' page and the table connection, then restores the main form.
''' </summary>
Public Class FrmEinstLieferanten

    Private SQLFreischaltung As Boolean = False

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub FrmEinstLieferanten_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Each teardown step is independent: failures closing the child page or the connection are
        ' swallowed so the main form is always made visible again.
        If FormIsLoaded("FrmVorschau") Then
            FrmVorschau.Close()
        End If
        Try
            Einstform.Close()
        Catch ex As Exception
        End Try
        Try
            FB_CON_LieferantTabelle.Close()
        Catch ex As Exception
        End Try
        FrmHauptform.Visible = True
        FrmHauptform.Hintergrundbild_laden()
        FrmHauptform.Menueleistefuellen()
        FrmHauptform.MenueDarstellung(True)

    End Sub

    Private Sub FrmEinstLieferanten_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The returned name only feeds the heading text; the supplier ID in lblLiefID is what
        ' later opens the table.
        Dim Feldinhalt As String = FBGetOneStringValue("Select Liefname from Lieferanten where Lieferanten.id=" & AktuellerLieferantID.ToString & ";", "FEHLERFEHLERFEHLER", Nothing)

        lblLiefID.Text = AktuellerLieferantID.ToString
        lblLiefKuerzel.Text = AktuellerLieferantKuerzel
        lblUeberschrift.Text = "Einstellungen Lieferant: " & Feldinhalt
        lblLiefID.Enabled = False
        lblLiefKuerzel.Enabled = False

        ' Outside the IDE the ID and abbreviation labels stay on the form but shrink to zero size,
        ' so they still hold the values.
        If Not IsIde() Then
            lblLiefID.Size = New Size(0, 0)
            lblLiefKuerzel.Size = New Size(0, 0)
        End If

        If FBLieferantTabelleOeffnen(CInt(lblLiefID.Text)) Then
            ' FormClosing closes Einstform but never clears it, so a closed page from a previous
            ' session would still match by name and make Open_MDIForm_by_Name skip opening the
            ' general page.
            Einstform = Nothing
            CmdAllgemein_Click(cmdAllgemein, EventArgs.Empty)
            Exit Sub
        Else
            For Each ctl In AllControls(Me)
                ' The comparison is case-insensitive, so any control named with a "cmd" prefix is
                ' disabled, except cmdExit, which stays usable to leave.
                If ctl.Name.ToUpper.StartsWith("CMD") AndAlso Not ctl.Name.ToUpper.StartsWith("CMDEXIT") Then
                    ctl.Enabled = False
                End If
            Next
        End If
    End Sub

    Private Sub CmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Open_MDIForm_by_Name("FrmEinstLiefDownload")
        Exit Sub
    End Sub

    Private Sub CmdPreisdatei_Click(sender As Object, e As EventArgs) Handles cmdPreise.Click
        Open_MDIForm_by_Name("FrmEinstLiefPreise")
        Exit Sub
    End Sub

    Private Sub CmdAllgemein_Click(sender As Object, e As EventArgs) Handles cmdAllgemein.Click
        Open_MDIForm_by_Name("FrmEinstLiefAllgemein")
    End Sub

    Private Sub CmdFeldliste_Click(sender As Object, e As EventArgs) Handles cmdFeldliste.Click
        Open_MDIForm_by_Name("FrmEinstLiefFelder")
        Exit Sub
    End Sub

    Private Sub CmdBilder_Click(sender As Object, e As EventArgs) Handles cmdBilder.Click
        Open_MDIForm_by_Name("FrmEinstLiefBilder")
        Exit Sub
    End Sub

    Private Sub CmdDokumente_Click(sender As Object, e As EventArgs) Handles cmdDokumente.Click
        Open_MDIForm_by_Name("FrmEinstLiefDokumente")
        Exit Sub
    End Sub

    Private Sub CmdZubehoer_Click(sender As Object, e As EventArgs) Handles cmdZubehoer.Click
        Open_MDIForm_by_Name("FrmEinstLiefZubehoer")
        Exit Sub
    End Sub
    Private Sub CmdKategorien_Click(sender As Object, e As EventArgs) Handles cmdKategorien.Click
        Open_MDIForm_by_Name("FrmEinstLiefKategorien")
        Exit Sub
    End Sub

    Public Sub Open_MDIForm_by_Name(ByVal Formularname As String, Optional ByVal EinstFormularname As String = "")
        Dim types() As Type = Reflection.Assembly.GetExecutingAssembly().GetTypes()

        ' A non-empty EinstFormularname forces a reopen even when the requested page is already
        ' shown; otherwise a case-insensitive name match leaves the current page untouched.
        If Not IsNothing(Einstform) And EinstFormularname = "" Then
            If Einstform.Name.ToUpper = Formularname.ToUpper Then
                Exit Sub
            End If
        End If
        Try
            If Not IsNothing(Einstform) Then Einstform.Close()
        Catch ex As Exception
        End Try

        Cursor.Current = Cursors.WaitCursor
        Try
            Einstform = ObjectFinder.CreateForm(Formularname)
            Einstform.MdiParent = Me
            Einstform.Dock = DockStyle.Fill
            Einstform.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Einstform.AutoScroll = True
            Einstform.Show()
        Catch ex As Exception
            ' Fallback for a name in the wrong case: only types whose direct base type is Form are
            ' searched, and the exact-cased type name is retried.
            For Each typ As Type In types
                If UCase(typ.BaseType.ToString) = "SYSTEM.WINDOWS.FORMS.FORM" Then
                    If typ.Name.ToUpper = Formularname.ToUpper Then 'Gross Kleinschreibung haben immer wieder perner zu Probs gefuehrt...
                        Formularname = typ.Name
                        Try
                            Einstform = ObjectFinder.CreateForm(Formularname)
                            Einstform.MdiParent = Me
                            Einstform.Dock = DockStyle.Fill
                            Einstform.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                            Einstform.AutoScroll = True
                            Einstform.Show()
                            ' Jumps past the error report; the cursor is still reset after the Try
                            ' block.
                            GoTo Fertig
                        Catch exc As Exception
                        End Try
                    End If
                End If
            Next
            Cursor.Current = Cursors.Default
            ' Formularname may already hold the corrected casing here, while ex.Message comes from
            ' the first failed attempt.
            Meldung = "Das eingebettete MDI Formular: " & Formularname & " konnte nicht geöffnet werden - stimmt die Schreibweise?" & vbNewLine & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show(Meldung)
Fertig:
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CmdWasserzeichen_Click(sender As Object, e As EventArgs) Handles cmdWasserzeichen.Click
        Open_MDIForm_by_Name("FrmEinstLiefWasserzeichen")
        Exit Sub
    End Sub

    Private Sub CmdFBDBView_Click(sender As Object, e As EventArgs) Handles cmdFBDBView.Click
        If SQLFreischaltung = False Then
            MessageBox.Show("Für diesen Zugriff ist eine Freischaltung notwendig - bitte Allerex kontaktieren!")
            Exit Sub
        End If
        ' The reorganisation page receives the supplier table connection opened at load through
        ' this shared variable.
        FBDataBaseConnection_for_Reorg = FB_CON_LieferantTabelle
        Open_MDIForm_by_Name("FrmEinstReorgFBSql")
    End Sub

    Private Sub PBoxCS_DoubleClick(sender As Object, e As EventArgs) Handles PBoxCS.DoubleClick
        FrmPasswordInputBox.lblKennwortVorgabe.Text = "****"
        If FrmPasswordInputBox.ShowDialog = DialogResult.OK Then
            SQLFreischaltung = True
        End If
        ' Disposing the default instance means the next access creates a fresh dialog, so the
        ' preset text is set again each time.
        FrmPasswordInputBox.Dispose()
    End Sub
End Class
