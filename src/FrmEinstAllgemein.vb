''' <summary>
''' Hosts one embedded settings page at a time inside this window, filling its client area, and
''' opens the MySQL page first on load. Each button passes a form type name to Open_MDIForm_by_Name,
''' which closes the page held in the shared Einstform and creates the new one by name.
''' SQLFreischaltung gates the database view pages and sets their panel colour. On closing, the
''' current page is closed and the main window's visibility, background, menus and status are
''' restored.
''' </summary>
Public Class FrmEinstAllgemein

    ''' <summary>
    ''' Starts False for each new instance and is set True only by an accepted password dialog in
    ''' PBoxCS_DoubleClick; nothing here resets it, so the unlock lasts as long as this instance.
    ''' </summary>
    Private SQLFreischaltung As Boolean = False

    Private Sub CmdBenutzer_Click(sender As Object, e As EventArgs) Handles cmdBenutzer.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgBenutzer")
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Only level 10 counts as maximum logging; any other level unchecks the main window's menu
        ' item.
        If Protokoll_Protokollierstufe = 10 Then
            FrmHauptform.ToolStripMenuItemMaximaleProtokollierung.Checked = True
        Else
            FrmHauptform.ToolStripMenuItemMaximaleProtokollierung.Checked = False
        End If
        Me.Close()
    End Sub

    Private Sub FrmEinstAllgemein_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Errors from closing the page and from loading the background are swallowed so that
        ' neither can stop the main window from being restored below.
        Try
            If Not IsNothing(Einstform) Then
                Einstform.Close()
            End If
        Catch ex As Exception

        End Try
        Try
            FrmHauptform.Hintergrundbild_laden()
        Catch ex As Exception

        End Try
        Protokoll.WriteEntry("Einstellungen wurden beendet", 999)
        FrmHauptform.Visible = True
        FrmHauptform.Menueleistefuellen()
        FrmHauptform.MenueDarstellung(True)
        FrmHauptform.Status_Eintragen()
    End Sub

    Private Sub FrmEinst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the shared page reference so the first Open_MDIForm_by_Name call neither compares
        ' against nor closes a page from an earlier instance.
        Einstform = Nothing
        lblDEMO.Visible = SynoNorLizenz.Keine_Lizenzdatei_gefunden
        Call CmdMySQL_Click(cmdMySQL, EventArgs.Empty)
    End Sub

    Private Sub CmdMySQL_Click(sender As Object, e As EventArgs) Handles cmdMySQL.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgMySQL")
    End Sub
    Private Sub CmdFTP_Click(sender As Object, e As EventArgs) Handles cmdFTP.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgFTP")
    End Sub

    Private Sub CmdMail_Click(sender As Object, e As EventArgs) Handles cmdMail.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgMail")
    End Sub

    Private Sub CmdNorsaRel_Click(sender As Object, e As EventArgs) Handles cmdNorsaRel.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgNorsaRel")
    End Sub

    Private Sub CmdLieferanten_Click(sender As Object, e As EventArgs) Handles cmdLieferanten.Click
        Call Open_MDIForm_by_Name("FrmEinstAllgLief")
    End Sub

    Private Sub CmdFBDBView_Click(sender As Object, e As EventArgs) Handles cmdFBDBView.Click
        ' This page will not open at all until the unlock has been given.
        If SQLFreischaltung = False Then
            MessageBox.Show("Für diesen Zugriff ist eine Freischaltung notwendig - bitte Allerex kontaktieren!")
            Exit Sub
        End If
        ' Resets the shared connection reference before the page is created.
        FBDataBaseConnection_for_Reorg = Nothing
        Call Open_MDIForm_by_Name("FrmEinstReorgFBSql")
        If SQLFreischaltung = True Then
            CType(Einstform, FrmEinstReorgFBSql).PanelSQLFreischaltung.BackColor = Color.LightGreen
        Else
            CType(Einstform, FrmEinstReorgFBSql).PanelSQLFreischaltung.BackColor = Color.LightPink
        End If
    End Sub

    Private Sub CmdMYSQLDBView_Click(sender As Object, e As EventArgs) Handles cmdMYSQLDBView.Click
        Call Open_MDIForm_by_Name("FrmEinstReorgMySql")
        ' The MySQL view opens whether or not the unlock was given; the panel colour only shows
        ' the state: light green when unlocked, light pink when locked.
        If SQLFreischaltung = True Then
            CType(Einstform, FrmEinstReorgMySql).PanelSQLFreischaltung.BackColor = Color.LightGreen
        Else
            CType(Einstform, FrmEinstReorgMySql).PanelSQLFreischaltung.BackColor = Color.LightPink
        End If
    End Sub

    Private Sub PBoxCS_DoubleClick(sender As Object, e As EventArgs) Handles PBoxCS.DoubleClick
        FrmPasswordInputBox.lblKennwortVorgabe.Text = "****"  'Kennwort vorbelegen
        If FrmPasswordInputBox.ShowDialog = DialogResult.OK Then
            SQLFreischaltung = True
        End If
        ' ShowDialog does not dispose the dialog, so it is disposed here; the next use of the
        ' default instance creates a fresh dialog.
        FrmPasswordInputBox.Dispose()
    End Sub

    Private Sub CmdPrüfungen_Click(sender As Object, e As EventArgs) Handles cmdPrüfungen.Click
        Call Open_MDIForm_by_Name("FrmEinstReorgWartung")
    End Sub

    Private Sub CmdMySQLSpeedtest_Click(sender As Object, e As EventArgs) Handles cmdMySQLSpeedtest.Click
        Call Open_MDIForm_by_Name("FrmEinstReorgMySQLSpeedtest")
    End Sub

    ''' <summary>
    ''' Opens a form as a borderless, fill-docked child of this window and stores it in Einstform;
    ''' any non-empty EinstFormularname skips the already-open check and forces the page to be
    ''' recreated.
    ''' </summary>
    Public Sub Open_MDIForm_by_Name(Formularname As String, Optional EinstFormularname As String = "")
        Dim t As Type()
        t = System.Reflection.Assembly.GetExecutingAssembly().GetTypes()

        If IsNothing(Einstform) <> True And EinstFormularname = "" Then 'wenn type nothing ist, kann ein Einstform nicht das übergebene sein
            ' The name check ignores case: asking for "frmeinstallgmysql" while FrmEinstAllgMySQL
            ' is shown returns at once and keeps the existing page.
            If Einstform.Name.ToUpper = Formularname.ToUpper Then 'wenn dasselbe Formular bereits geöffnet ist, nicht erneut öffnen
                Exit Sub
            End If
        End If
        Try
            If Not IsNothing(Einstform) Then
                Call Einstform.Close()
            End If
        Catch ex As Exception

        End Try

        ' The wait cursor is set before the old page's replacement is built.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor  '10.5.2022 schon vorne um Form Flickern zu unterbinden

        Try
            Einstform = ObjectFinder.CreateForm(Formularname)  'hier wird das Formular eingebettet geöffnet - siehe: https://stackoverflow.com/questions/1251534/how-do-you-instantiate-a-net-type-by-name-in-the-current-assembly
            Einstform.MdiParent = Me
            Einstform.Dock = DockStyle.Fill
            Einstform.FormBorderStyle = FormBorderStyle.None
            Einstform.AutoScroll = True
            Einstform.Show()
        Catch ex As Exception
            ' Fallback when the first attempt throws: looks for a type in this assembly whose
            ' direct base class is Form and whose name matches ignoring case, then retries with
            ' its exact spelling, e.g. "frmeinstallgftp" becomes "FrmEinstAllgFTP".
            For Each ty In t
                If UCase(ty.BaseType.ToString) = "SYSTEM.WINDOWS.FORMS.FORM" Then
                    If ty.Name.ToUpper = Formularname.ToUpper Then
                        Formularname = ty.Name
                        Try
                            Einstform = ObjectFinder.CreateForm(Formularname)  'hier wird das Formular eingebettet geöffnet
                            Einstform.MdiParent = Me
                            Einstform.Dock = DockStyle.Fill
                            Einstform.FormBorderStyle = FormBorderStyle.None
                            Einstform.AutoScroll = True
                            Einstform.Show()
                            ' On success, skips the error report and goes straight to resetting
                            ' the cursor.
                            GoTo Geoeffnet
                        Catch ex2 As Exception
                        End Try
                    End If
                End If
            Next
            Windows.Forms.Cursor.Current = Cursors.Default
            ' Reached only when no matching type could be created; the message carries the first
            ' attempt's exception text.
            Meldung = "Das eingebettete MDI Formular: " & Formularname & " konnte nicht geöffnet werden - stimmt die Schreibweise?" & vbNewLine & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show(Meldung)
        End Try

' Reached after either successful attempt and also after the error report.
Geoeffnet:
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
