' The form edits the MySQL connection settings and the optional SSH tunnel settings, which are
' kept under the "APPPARAMETER" key. The settings are loaded on Load and written back both on
' closing and at the start of each test. The test button checks the required fields in order,
' builds a MySqlConnectionStringBuilder and passes it, with the SSH flag, to
' MySQLConnectToDatabase. On success it adds two indexed columns to the article tables and checks
' the API password. Results pass through the shared Meldung, MySQLVerbindung, Mysqlcsb and
' ShopwareAPIPassword values. The other buttons create the API user, unlock the shop address field
' and open that address in the browser.
Imports PureComponents.EntrySet
Imports MySql.Data.MySqlClient
Imports PureComponents.EntrySet.Controls

Public Class FrmEinstAllgMySQL
    ''' <summary>
    ''' The fields are saved before anything is checked, so the typed values are stored even when
    ''' the test then fails or stops at a missing field.
    ''' </summary>
    Private Sub CmdMySQLTest_Click(sender As Object, e As EventArgs) Handles cmdMySQLTest.Click
        Dim MySQLServerErreichbar As Boolean

        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)

        Me.Cursor = Cursors.WaitCursor
        ' Clearing the shared connection means the logging near the end reports a connection State
        ' only when the connect call has set a new connection; otherwise only the plain message is
        ' logged.
        MySQLVerbindung = Nothing
        lblRestUser.Visible = False
        WriteZugangsdaten2Protokoll()
        Me.Refresh()
        ' The checks run in a fixed order and only the first empty field is reported. Text that is
        ' only whitespace counts as empty because of Trim. Any failed check skips the rest of the
        ' method and still reaches Verlassen.
        If txtMySQLPassword.Text.Trim = "" Then
            Meldung = "Es ist kein Kennwort für die MySQL Datenbanktabelle hinterlegt. Verbindung kann nicht aufgebaut werden."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.LightPink
            lblMySQLVerbindung.Visible = True
        ElseIf txtMySQLDataBase.Text.Trim = "" Then
            Meldung = "Es ist kein Datenbankname für die MySQL Datenbanktabelle hinterlegt. Verbindung kann nicht aufgebaut werden."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.LightPink
            lblMySQLVerbindung.Visible = True
        ElseIf txtMySQLPort.Text.Trim = "" Then
            Meldung = "Es ist kein Datenbankport für die MySQL Datenbanktabelle hinterlegt. Verbindung kann nicht aufgebaut werden."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.LightPink
            lblMySQLVerbindung.Visible = True
        ElseIf txtMySQLServerIP.Text.Trim = "" Then
            Meldung = "Es ist kein ServerIP für die MySQL Datenbanktabelle hinterlegt. Verbindung kann nicht aufgebaut werden."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.LightPink
            lblMySQLVerbindung.Visible = True
        ElseIf txtMySQLUserID.Text.Trim = "" Then
            Meldung = "Es ist kein Benutzername für die MySQL Datenbanktabelle hinterlegt. Verbindung kann nicht aufgebaut werden."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.LightPink
            lblMySQLVerbindung.Visible = True
        Else
            ' The SSH fields are checked only when the box is ticked. The GoTo is needed because
            ' these checks sit inside the Else branch and would otherwise fall through to the
            ' connect attempt. The listen IP and host port fields are not checked here.
            If chkSSHUse.Checked Then
                If txtSSHUSERID.Text.Trim = "" Then
                    Meldung = "Es ist kein Benutzername für die SSH Verbindung hinterlegt. Verbindung kann nicht aufgebaut werden."
                    lblMySQLVerbindung.Text = Meldung
                    lblMySQLVerbindung.Style.BackColor = Color.LightPink
                    lblMySQLVerbindung.Visible = True
                    GoTo Verlassen
                ElseIf txtSSHPort.Text.Trim = "" Then
                    Meldung = "Es ist kein Port für die SSH Verbindung hinterlegt. Verbindung kann nicht aufgebaut werden."
                    lblMySQLVerbindung.Text = Meldung
                    lblMySQLVerbindung.Style.BackColor = Color.LightPink
                    lblMySQLVerbindung.Visible = True
                    GoTo Verlassen
                ElseIf txtSSHPassword.Text.Trim = "" Then
                    Meldung = "Es ist kein Passwort für die SSH Verbindung hinterlegt. Verbindung kann nicht aufgebaut werden."
                    lblMySQLVerbindung.Text = Meldung
                    lblMySQLVerbindung.Style.BackColor = Color.LightPink
                    lblMySQLVerbindung.Visible = True
                    GoTo Verlassen
                ElseIf txtSSHHostname.Text.Trim = "" Then
                    Meldung = "Es ist kein Hostname für die SSH Verbindung hinterlegt. Verbindung kann nicht aufgebaut werden."
                    lblMySQLVerbindung.Text = Meldung
                    lblMySQLVerbindung.Style.BackColor = Color.LightPink
                    lblMySQLVerbindung.Visible = True
                    GoTo Verlassen
                End If
            End If
            Meldung = "Verbindung wird aufgebaut..."
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Style.BackColor = Color.Orange
            lblMySQLVerbindung.Visible = True
            ' The repaint shows the orange "connecting" label before the connect call blocks the
            ' UI thread.
            Me.Refresh()
            Mysqlcsb = New MySqlConnectionStringBuilder
            Mysqlcsb.Database = txtMySQLDataBase.Text
            Mysqlcsb.Server = txtMySQLServerIP.Text
            ' The values are passed untrimmed, although the checks above trimmed them.
            Mysqlcsb.UserID = txtMySQLUserID.Text
            Mysqlcsb.Password = txtMySQLPassword.Text
            ' Only empty port text is rejected above. Text that is not a number is reported here.
            Dim MySQLPort As UInteger
            ' TryParse rejects negative numbers, decimals and values above UInteger.MaxValue. For
            ' example, "3306" gives 3306 and "33a6" fails.
            If Not UInteger.TryParse(txtMySQLPort.Text.Trim, MySQLPort) Then
                Meldung = "Der Datenbankport für die MySQL Datenbanktabelle ist keine gültige Zahl. Verbindung kann nicht aufgebaut werden."
                lblMySQLVerbindung.Text = Meldung
                lblMySQLVerbindung.Style.BackColor = Color.LightPink
                lblMySQLVerbindung.Visible = True
                GoTo Verlassen
            End If
            Mysqlcsb.Port = MySQLPort
            ' Any non-empty string returned by the connect call is treated as failure, and an
            ' empty string as success.
            If MySQLConnectToDatabase(Mysqlcsb, chkSSHUse.Checked) <> "" Then
                Meldung = "Verbindung fehlgeschlagen."
                Try
                    ' The ping, with a 250 ms timeout, only adds detail to the message. An
                    ' exception, for example for an unknown host, counts as unreachable, giving
                    ' "Verbindung fehlgeschlagen. - Ping klappte auch nicht."
                    MySQLServerErreichbar = My.Computer.Network.Ping(txtMySQLServerIP.Text, 250)
                Catch ex As Exception
                    MySQLServerErreichbar = False
                End Try
                If Not MySQLServerErreichbar Then
                    Meldung &= " - Ping klappte auch nicht."
                Else
                    Meldung &= " - Ping hat funktioniert."
                End If
                lblMySQLVerbindung.Style.BackColor = Color.LightPink
            Else
                ' Each successful test calls these two pairs, which add a VARCHAR column of length
                ' 50 and an index of the same name to each table.
                MySQLCreateTableField("s_articles_relationships", "sl_zordernumber", MySQLFeldtypen.VARCHAR, True, False, 50, True, True)
                MySQLCreateTableFieldIndex("s_articles_relationships", "sl_zordernumber", "sl_zordernumber", False)

                MySQLCreateTableField("s_articles", "slf_hauptartnr", MySQLFeldtypen.VARCHAR, True, True, 50, False, True)
                MySQLCreateTableFieldIndex("s_articles", "slf_hauptartnr", "slf_hauptartnr", False)

                ShopwareAPIPassword = ""
                ShopwareAPIPassword = Shopware5_GetAPIPassword()

                ' A trailing "!" in the returned text marks an API user that is not enabled. That
                ' text is shown as it is, and the connection label keeps its orange colour on this
                ' path.
                If ShopwareAPIPassword.EndsWith("!") Then
                    lblRestUser.Text = ShopwareAPIPassword & "(bei einem Shopware 4.x Shop kann die Meldung ignoriert werden)"
                    lblRestUser.Visible = True
                    lblRestUser.Style.BackColor = Color.LightPink
                    Meldung = "Verbindung zur Datenbank war erfolgreich, API User ist aber nicht freigeschaltet."
                    Protokoll.WriteErrorEntry(Meldung)
                    lblMySQLVerbindung.Text = Meldung
                    lblMySQLVerbindung.Visible = True
                    ' The button that creates the API user is shown only when IsIde() returns
                    ' true.
                    If IsIde() Then
                        cmdCSAPiUserAnlegen.Visible = True
                    End If
                Else
                    lblRestUser.Text = "AllerexAPI Benutzer ist freigeschaltet."
                    lblRestUser.Style.BackColor = Color.LightGreen
                    lblRestUser.Visible = True
                    Meldung = "MySQL Verbindung erfolgreich."
                    lblMySQLVerbindung.Style.BackColor = Color.LightGreen
                End If
            End If
            ' This is logged before Meldung is copied into the label, so the entry uses Meldung
            ' directly.
            If Not IsNothing(MySQLVerbindung) Then
                Protokoll.WriteEntryProcedure(Meldung & " - " & MySQLVerbindung.State.ToString, 999)
            Else
                Protokoll.WriteEntryProcedure(Meldung, 999)
            End If
            ' Both the failure path and the success path set the label here, after logging.
            lblMySQLVerbindung.Text = Meldung
            lblMySQLVerbindung.Visible = True
        End If
' This point is reached both by the GoTo jumps and by normal flow. The wait cursor is reset on the
' form and on the global Cursor.Current.
Verlassen:
        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Closing saves the fields, so edits are kept even when no test was run.
    ''' </summary>
    Private Sub FrmEinstMySQL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The fields are loaded before the enabled states are set, so the SSH controls follow the
    ''' stored checkbox value. With SSH on, an empty host port or listen IP is filled from the MySQL
    ''' port or server IP; for example, a MySQL port of 3306 is copied into the host port.
    ''' </summary>
    Private Sub FrmEinstMySQL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)
        Protokoll.WriteEntry("Modul Einstellungen MySQL wurde aufgerufen", 999)

        If chkSSHUse.Checked = True Then
            txtSSHHostname.Enabled = True
            txtSSHPassword.Enabled = True
            txtSSHPort.Enabled = True
            txtSSHUSERID.Enabled = True
            chkSSHDiagnoseprotokoll.Enabled = True
            txtSSHListenIP.Enabled = True
            txtSSHHostPort.Enabled = True
            If txtSSHHostPort.Text.Trim = "" Then
                txtSSHHostPort.Text = txtMySQLPort.Text
            End If
            If txtSSHListenIP.Text.Trim = "" Then
                txtSSHListenIP.Text = txtMySQLServerIP.Text
            End If
        Else
            txtSSHHostname.Enabled = False
            txtSSHPassword.Enabled = False
            txtSSHPort.Enabled = False
            txtSSHUSERID.Enabled = False
            chkSSHDiagnoseprotokoll.Enabled = False
            txtSSHListenIP.Enabled = False
            txtSSHHostPort.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Unlike Load, toggling the box only enables or disables the SSH controls and fills in no
    ''' defaults.
    ''' </summary>
    Private Sub ChkSSHUse_CheckedChanged(sender As Object, e As EventArgs) Handles chkSSHUse.CheckedChanged
        txtSSHHostname.Enabled = chkSSHUse.Checked
        txtSSHPassword.Enabled = chkSSHUse.Checked
        txtSSHPort.Enabled = chkSSHUse.Checked
        txtSSHUSERID.Enabled = chkSSHUse.Checked
        chkSSHDiagnoseprotokoll.Enabled = chkSSHUse.Checked
        txtSSHListenIP.Enabled = chkSSHUse.Checked
        txtSSHHostPort.Enabled = chkSSHUse.Checked
    End Sub
    Private Sub CmdCSAPiUserAnlegen_Click(sender As Object, e As EventArgs) Handles cmdCSAPiUserAnlegen.Click
        ' The user is looked up by username, and any id above zero means it already exists, so a
        ' second row is never inserted by this button.
        If MySQLGetIDVALUE("Select id from s_core_auth where s_core_auth.username='AllerexAPI';") > 0 Then
            MsgBox("Den AllerexAPI USer gibt es bereits.")
            Exit Sub
        End If

        ' Each install gets its own random API key (40 hex digits) and an md5 value no password is
        ' known for. The program reads the key back from s_core_auth.
        'Neue Api User anlegen:
        MySQLExecuteSQLNonQuery("Insert into s_core_auth (roleID,username,password,encoder,apiKey,localeID,s_core_auth.name,email,active,failedlogins,extended_editor,disabled_cache) values " _
                                & "(" _
                                  & "1," _
                                  & "'AllerexAPI'," _
                                  & "'" & RandomNumberGenerator(32, "0123456789abcdef", 0) & "'," _
                                  & "'md5'," _
                                  & "'" & RandomNumberGenerator(40, "0123456789ABCDEF", 0) & "'," _
                                  & "1," _
                                  & "'NORSAREL'," _
                                  & "'NORSAREL@Norsarel.example'," _
                                & "1,0,0,0);", False)
        ' The message appears after the insert call, whatever that call did.
        MsgBox("angelegt...")
    End Sub

    Private Sub CmdShopAdresseFreigeben_Click(sender As Object, e As EventArgs) Handles cmdShopAdresseFreigeben.Click
        Meldung = "Achtung - wenn Sie die Shopadresse ändern wird Ihre Lizenz für SynoNor evtl. unbrauchbar..." & vbCrLf
        Meldung &= "Die Lizenz ist an exakt diese Adresse gebunden."
        ' Cancel is the default button, so pressing Enter leaves the address locked. Confirming
        ' only enables the textbox; the changed address is stored when the fields are next saved.
        If MessageBox.Show(Meldung, "Lizenz ändern?", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
            Exit Sub
        End If
        txtshopadresse.Enabled = True
    End Sub

    Private Sub CmdInternetShopoeffnen_Click(sender As Object, e As EventArgs) Handles cmdInternetShopoeffnen.Click
        txtshopadresse.Text = Trim(txtshopadresse.Text)
        If Strings.Left(txtshopadresse.Text, 7).ToLower <> "http://" And Strings.Left(txtshopadresse.Text, 7).ToLower <> "http:\\" And Strings.Left(txtshopadresse.Text, 8).ToLower <> "https://" And Strings.Left(txtshopadresse.Text, 8).ToLower <> "https:\\" Then
            txtshopadresse.Text = "http://" & txtshopadresse.Text
        End If
        Try
            ' Process.Start with a URL opens it with the system's default handler. Any exception
            ' is logged and shown in a message box, and the form stays open.
            Process.Start(txtshopadresse.Text)
        Catch ex As Exception
            Meldung = "Fehler beim Versuch die Shopadresse im Standard-Browser zu öffnen."
            Protokoll.WriteErrorEntry("cmdInternetShopoeffnen_Click: " & Meldung)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
