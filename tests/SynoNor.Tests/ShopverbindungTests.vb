Imports MySql.Data.MySqlClient

''' <summary>Shopverbindung: MySQL (auch durch SSH), FTP, REST-API des Shops und seine Skripte (Jobs 5, 6, 9–15).</summary>
Public Class ShopverbindungTests

    ''' <summary>
    ''' API key of the AllerexAPI user, read once from the shop. Tests that set a wrong key put this
    ''' one back afterwards.
    ''' </summary>
    Private ReadOnly Apischluessel As String

    Public Sub New()
        ShopStandInStarten()
        Apischluessel = ShopSQL("Select apiKey from s_core_auth where username='AllerexAPI'")
        FBSetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN, False, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, Apischluessel, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("FTPPASSWORD", FBProgramParameterType.PASSWORD, "shop", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("FTPROOTFOLDER", FBProgramParameterType.STRING, "", "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        ShopwareAPIPassword = ""
    End Sub

    ''' <summary>
    ''' Runs two count queries in one call, one over table columns and one over index names equal to
    ''' Feld. The two counts come back on separate lines, so "1,1" means one column and one index.
    ''' </summary>
    Private Function Spalten(Feld As String) As String
        Return ShopSQL("Select count(*) from information_schema.COLUMNS where table_schema=database() and column_name='" & Feld & "';" &
                       "Select count(*) from information_schema.STATISTICS where table_schema=database() and index_name='" & Feld & "'").Replace(vbLf, ",")
    End Function

    <Fact>
    Public Sub MySQL_Test_verbindet_legt_die_SynoNor_Spalten_einmal_an_und_meldet_den_API_Benutzer()
        ' ShopEinrichten returns the name of the shop database the page connects to.
        Dim Datenbank As String = ShopEinrichten()
        Using Seite As New FrmEinstAllgMySQL
            Seite.Show()
            Seite.txtMySQLServerIP.Text = "127.0.0.1"
            Seite.txtMySQLPort.Text = "3306"
            Seite.txtMySQLDataBase.Text = Datenbank
            Seite.txtMySQLUserID.Text = "shop"
            Seite.txtMySQLPassword.Text = "shop"
            Seite.chkSSHUse.Checked = False
            For i As Integer = 1 To 2
                Seite.cmdMySQLTest.PerformClick()
                Assert.Equal("MySQL Verbindung erfolgreich.", Seite.lblMySQLVerbindung.Text)
                Assert.Equal("AllerexAPI Benutzer ist freigeschaltet.", Seite.lblRestUser.Text)
            Next
            ' Job 6: ohne Schema wird http:// vorangestellt (einen Browser gibt es unter Mono nicht: Meldung).
            Dim Shopadresse As String = FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
            Seite.txtshopadresse.Text = " " & Shopadresse.Substring(7)
            MeldungenWegklicken(Sub() Seite.cmdInternetShopoeffnen.PerformClick())
            Assert.Equal(Shopadresse, Seite.txtshopadresse.Text)
        End Using
        Assert.Equal("1,1", Spalten("sl_zordernumber"))
        Assert.Equal("1,1", Spalten("slf_hauptartnr"))
        Assert.Equal("shop", FBGetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Assert.True(Mysql_CheckTableState())
    End Sub

    <Fact>
    Public Sub MySQL_Test_meldet_falsches_Kennwort_und_fehlenden_API_Benutzer_und_die_Entwicklerschaltflaeche_legt_ihn_an()
        Dim Datenbank As String = ShopEinrichten()
        ' Hides the API user under another name; the Finally block renames it back.
        ShopSQL("Update s_core_auth set username='AllerexWeg' where username='AllerexAPI'")
        Try
            Using Seite As New FrmEinstAllgMySQL
                Seite.Show()
                Seite.txtMySQLServerIP.Text = "127.0.0.1"
                Seite.txtMySQLPort.Text = "3306"
                Seite.txtMySQLDataBase.Text = Datenbank
                Seite.txtMySQLUserID.Text = "shop"
                Seite.txtMySQLPassword.Text = "falsch"
                ' The letter o in "33o6" makes the port check fail first, before the wrong
                ' password is ever tried.
                Seite.txtMySQLPort.Text = "33o6"
                Seite.cmdMySQLTest.PerformClick()
                Assert.StartsWith("Der Datenbankport für die MySQL Datenbanktabelle ist keine gültige Zahl.", Seite.lblMySQLVerbindung.Text)
                Seite.txtMySQLPort.Text = "3306"
                Seite.cmdMySQLTest.PerformClick()
                Assert.StartsWith("Verbindung fehlgeschlagen.", Seite.lblMySQLVerbindung.Text)
                Seite.txtMySQLPassword.Text = "shop"
                Seite.cmdMySQLTest.PerformClick()
                Assert.Equal("Verbindung zur Datenbank war erfolgreich, API User ist aber nicht freigeschaltet.", Seite.lblMySQLVerbindung.Text)
                Assert.Contains("KEIN Benutzer", Seite.lblRestUser.Text)
                ' Job 10: die Schaltfläche gibt es nur in der Entwicklungsumgebung; ihr Ereignis legt den Benutzer einmal an.
                Dim Anlegen = GetType(FrmEinstAllgMySQL).GetMethod("CmdCSAPiUserAnlegen_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ' Each call shows one message, so two calls give two entries.
                Assert.Equal({"SynoNor", "SynoNor"}, MeldungenWegklicken(Sub()
                                                            Anlegen.Invoke(Seite, {Nothing, EventArgs.Empty})
                                                            Anlegen.Invoke(Seite, {Nothing, EventArgs.Empty})
                                                        End Sub))
                ' Jede Anlage bekommt ihren eigenen Schlüssel, den das Programm aus dem Shop liest.
                Dim Schluessel As String = ShopSQL("Select apiKey from s_core_auth where username='AllerexAPI'")
                Assert.Matches("^[0-9A-F]{40}$", Schluessel)
                ' Emptied so the next call must fetch the key from the shop instead of reusing the
                ' earlier one.
                ShopwareAPIPassword = ""
                Assert.Equal(Schluessel, Shopware5_GetAPIPassword())
                ShopSQL("Delete from s_core_auth where username='AllerexAPI'")
                ' After deleting the user, a new creation must produce a different key.
                MeldungenWegklicken(Sub() Anlegen.Invoke(Seite, {Nothing, EventArgs.Empty}))
                Assert.NotEqual(Schluessel, ShopSQL("Select apiKey from s_core_auth where username='AllerexAPI'"))
            End Using
            ' Despite three creations, exactly one active AllerexAPI user with role 1 exists at
            ' the end.
            Assert.Equal("1", ShopSQL("Select count(*) from s_core_auth where username='AllerexAPI' and active=1 and roleID=1"))
        Finally
            ' Removes the user created here and renames the original back, so later tests find
            ' AllerexAPI with the key read in the constructor.
            ShopSQL("Delete from s_core_auth where username='AllerexAPI'; Update s_core_auth set username='AllerexAPI' where username='AllerexWeg'")
            ShopwareAPIPassword = ""
        End Try
    End Sub

    <Fact>
    Public Sub MySQL_Verbindung_durch_den_SSH_Tunnel()
        Dim Datenbank As String = ShopEinrichten()
        ' MySQLPort becomes a free local port, the tunnel's near end. SSHHostPort 3306 is the
        ' MySQL port on the SSH host side.
        Dim Port As Integer = FreierPort()
        For Each p In New Dictionary(Of String, String) From {{"SSHHOSTNAME", "127.0.0.1"}, {"SSHPort", "2222"}, {"SSHUSERID", "synonor"}, {"SSHPassword", "synonor"},
                                                               {"SSHListenIP", "127.0.0.1"}, {"SSHHostPort", "3306"}, {"MySQLPort", Port.ToString}}
            FBSetProgrammParameter(p.Key, FBProgramParameterType.STRING, p.Value, "APPPARAMETER", Nothing)
        Next
        Dim csb As New MySqlConnectionStringBuilder With {.Server = "127.0.0.1", .Port = CUInt(Port), .Database = Datenbank, .UserID = "shop", .Password = "shop"}
        Try
            Assert.Equal("", MySQLConnectToDatabase(csb, True))
            Assert.Equal(Datenbank, MySQLGetStringVALUE("Select database()"))
            FBSetProgrammParameter("SSHPassword", FBProgramParameterType.STRING, "falsch", "APPPARAMETER", Nothing)
            Assert.StartsWith("SSHFehler: SSH Tunnel: Die Anmeldung am SSH Server 127.0.0.1 als 'synonor' ist fehlgeschlagen.", MySQLConnectToDatabase(csb, True))
        Finally
            ' Puts the direct port back and empties the parameter cache and the stored connection,
            ' so later tests connect without the tunnel.
            FBSetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "3306", "APPPARAMETER", Nothing)
            FBHashProgrammParameter.Clear()
            MySQLVerbindung = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub FTP_Helfer_laden_hoch_melden_Groesse_und_benennen_um()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "synonor-ftp-" & Process.GetCurrentProcess.Id & ".jpg")
        File.WriteAllBytes(Datei, New Byte(1233) {})
        Assert.Equal("", ChilkatFtp_Verbindung_Aufbauen(True))
        Dim Ziel As String = "/media/image/4a/7b/0c/ftptest.jpg"
        ' The flags decide the result: False as the third argument gives error, True/True uploads,
        ' and True/False on an existing target gives existing.
        Assert.Equal(Chilkat_Upload_Result.error, ChilkatFTP_Uploadfile(Datei, Ziel, False, True))
        Assert.Equal(Chilkat_Upload_Result.success, ChilkatFTP_Uploadfile(Datei, Ziel, True, True))
        Assert.Equal(Chilkat_Upload_Result.existing, ChilkatFTP_Uploadfile(Datei, Ziel, True, False))
        Assert.Equal(Chilkat_Upload_Result.sourcenotfound, ChilkatFTP_Uploadfile(Datei & ".fehlt", Ziel, True, True))
        Assert.Equal(1234L, ChilkatFTP_GetFileSize(Ziel))
        ChilKatFTP_RenameFile(Ziel, "/media/image/4a/7b/0c/umbenannt.jpg")
        Assert.False(ChilkatFTP_ExistsFile(Ziel))
        ' A file that no longer exists reports size -1.
        Assert.Equal(-1L, ChilkatFTP_GetFileSize(Ziel))
        Assert.True(ChilkatFTP_ExistsFile("/media/image/4a/7b/0c/umbenannt.jpg"))
        ' The FTP root maps to the shop folder, so the renamed file appears on local disk there.
        Assert.True(File.Exists(Path.Combine(Shopordner, "media/image/4a/7b/0c/umbenannt.jpg")))
        Assert.True(ChilKatFTP_ExistsDir("/media/"))
        Assert.False(ChilKatFTP_ExistsDir("/falscherRoot/media/"))
        ' ExistsFile is false for a directory path.
        Assert.False(ChilkatFTP_ExistsFile("/media/image"))

        FBSetProgrammParameter("FTPPASSWORD", FBProgramParameterType.PASSWORD, "falsch", "APPPARAMETER", Nothing)
        Assert.Equal("Fehler beim Herstellen der FTP Verbindung: Login failure (allgemeiner Login-Fehler) (-> Protokoll)", ChilkatFtp_Verbindung_Aufbauen(True))
    End Sub

    <Fact>
    Public Sub Shopversion_ueber_die_API_mit_Basic_und_Digest_und_ihre_Skalierung()
        ' Runs once with Basic and once with Digest. SWVersionInteger is reset so the call must
        ' set it: "5.7.19" gives 5719.
        For Each Digest In {False, True}
            FBSetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN, Digest, "APPPARAMETER", Nothing)
            SWVersionInteger = 0
            Assert.Equal("5.7.19", Shopware5_APIGetVersion_HTTP())
            Assert.Equal(5719, SWVersionInteger)
            FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, "falscherSchluessel", "APPPARAMETER", Nothing)
            FBHashProgrammParameter.Clear()
            ' A rejected key yields "!4.0.0" and 4000; the correct key is restored before the next
            ' pass.
            Assert.Equal("!4.0.0", Shopware5_APIGetVersion_HTTP())
            Assert.Equal(4000, SWVersionInteger)
            FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, Apischluessel, "APPPARAMETER", Nothing)
            FBHashProgrammParameter.Clear()
        Next
        ' Ein inaktiver API-Benutzer wird abgewiesen.
        ShopSQL("Update s_core_auth set active=0 where username='AllerexAPI'")
        Try
            ' The Finally block reactivates the user even if the assertion fails.
            Assert.Equal("!4.0.0", Shopware5_APIGetVersion_HTTP())
        Finally
            ShopSQL("Update s_core_auth set active=1 where username='AllerexAPI'")
        End Try
        ' "5.2" wird zu 52 und auf 5200 hochgerechnet.
        FBSetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "http://127.0.0.1:" & ShopStandInStarten("5.2"), "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        Try
            Assert.Equal("5.2", Shopware5_APIGetVersion_HTTP())
            Assert.Equal(5200, SWVersionInteger)
        Finally
            FBSetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "http://127.0.0.1:" & ShopStandInStarten() & "/", "APPPARAMETER", Nothing)
            FBHashProgrammParameter.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub Shopcache_leeren_ueber_die_API()
        ' The cache file is written first so that its removal shows the HTTP area was really
        ' cleared.
        Dim Cachedatei As String = Path.Combine(Shopordner, "var/cache/html/seite.html")
        File.WriteAllText(Cachedatei, "x")
        Assert.Equal("", Shopware5_APICacheleeren_HTTP(ShopwareCacheAktionen.LÖSCHEN, ShopwareCacheBereich.HTTP))
        Assert.False(File.Exists(Cachedatei))
        Assert.Equal("", Shopware5_APICacheleeren_HTTP(ShopwareCacheAktionen.LÖSCHEN, ShopwareCacheBereich.ALLES))
        FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, "falscherSchluessel", "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        ' With a wrong key the call returns "!" instead of an empty string.
        Assert.Equal("!", Shopware5_APICacheleeren_HTTP(ShopwareCacheAktionen.LÖSCHEN, ShopwareCacheBereich.HTTP))
    End Sub

    <Fact>
    Public Sub Hauptfenster_zeigt_die_Shopversion_in_der_Statusleiste()
        SWVersionInteger = 0
        Using Haupt As New FrmHauptform
            Haupt.Status_Eintragen()
            Assert.Equal("Shop: 5.7.19", Haupt.lblStatus_Shopwareversion.Text)
        End Using
    End Sub

    ''' <summary>Jobs 11 bis 14 auf der FTP-Seite, wie ein Benutzer sie nacheinander bedient.</summary>
    <Fact>
    Public Sub FTP_Seite_testet_erzeugt_Kryptoordner_laedt_die_Skripte_hoch_und_registriert_den_Controller()
        ' Adds a media row (ID 9001, album -1) and writes an 800×400 JPEG at the path the shop
        ' resolves for it.
        ShopSQL("Insert into s_media (id, albumID, name, path, type, extension, file_size, userID, created) values (9001, -1, 'testbild', 'media/image/testbild.jpg', 'IMAGE', 'jpg', 1, 1, NOW())")
        Dim Bilddatei As String = Path.Combine(Shopordner, Shopware5_GetRealMediaPath("media/image/testbild.jpg"))
        Directory.CreateDirectory(Path.GetDirectoryName(Bilddatei))
        Using Bild As New Bitmap(800, 400)
            Bild.Save(Bilddatei, Imaging.ImageFormat.Jpeg)
        End Using
        Dim Thumbnail As New ShopwareThumbnailStruct With {.ShopwareVersion = 5719, .FTPRootfolder = "", .Bildpfad_in_s_media = "media/image/testbild.jpg", .MediaID = 9001, .AlbumId = -1, .ArtNr = "T1", .Dateiextension = "jpg"}
        Using Seite As New FrmEinstAllgFTP
            Seite.Show()
            Assert.Equal(Apischluessel, Seite.TxtAPIPassword.Text)
            Seite.txtFTPPassword.Text = "falsch"
            ' A wrong FTP password shows no message box; the error is shown only in the label.
            Assert.Empty(MeldungenWegklicken(Sub() Seite.cmdFTPTest.PerformClick()))
            Assert.Contains("Login failure", Seite.LblFTPVerbindungMeldung.Text)
            Seite.txtFTPPassword.Text = "shop"
            Seite.txtFTPRootfolder.Text = "/falsch"
            Seite.cmdFTPCryptoFolderGenerieren.PerformClick()
            Assert.Matches("^[a-z0-9]{25}$", Seite.txtFTPCryptoFolder.Text)
            Assert.Equal({"Fehler!"}, MeldungenWegklicken(Sub() Seite.cmdFTPTest.PerformClick()))
            ' The root and "media" are joined with a backslash, and the wrong root then appears in
            ' the message.
            Assert.Contains("/falsch\media", Seite.LblFTPVerbindungMeldung.Text)
            Seite.txtFTPRootfolder.Text = ""
            Assert.Equal({"Erfolg!"}, MeldungenWegklicken(Sub() Seite.cmdFTPTest.PerformClick()))
            Assert.EndsWith("Gefundene Shopwareversion über RESTAPI: 5.7.19", Seite.LblFTPVerbindungMeldung.Text)
            Assert.True(Seite.cmdPHPScriptUpload.Enabled)
            ' Vor dem Hochladen kennt der Shop den Controller für die Thumbnails nicht.
            Assert.False(ShopwareGenerateThumbnail(Thumbnail))
            For i As Integer = 1 To 2
                Assert.Equal({"Erfolg!"}, MeldungenWegklicken(Sub() Seite.cmdPHPScriptUpload.PerformClick()))
            Next
            Dim Ordner As String = Path.Combine(Shopordner, "engine/connectors/synonor", Seite.txtFTPCryptoFolder.Text)
            ' Even after two uploads there are exactly six PHP files in the folder.
            Assert.Equal(6, Directory.GetFiles(Ordner, "*.php").Length)
            Assert.True(File.Exists(Path.Combine(Shopordner, "engine/Shopware/Controllers/Frontend/CSGenerateThumnailsFromMediaID.php")))
            Dim Xmlordner As String = Path.Combine(Shopordner, "engine/Shopware/Components/DependencyInjection/Controllers")
            ' Splitting at the service entry and subtracting one counts its occurrences: the
            ' controller is registered once despite two uploads, and the other XML stays
            ' untouched.
            Assert.Equal(1, Split(File.ReadAllText(Path.Combine(Xmlordner, "frontend.xml")), "<service id=""shopware_controllers_frontend_csgeneratethumnailsfrommediaid""").Length - 1)
            Assert.DoesNotContain("csgeneratethumnailsfrommediaid", File.ReadAllText(Path.Combine(Xmlordner, "frontend_org_slswflex.xml")))
            Assert.True(ShopwareGenerateThumbnail(Thumbnail))
            Using Klein As New Bitmap(Path.Combine(Shopordner, Shopware5_GetRealMediaPath("media/image/thumbnail/testbild_600x600.jpg").Replace("/thumbnail", "")))
                ' The 800×400 image is scaled into a 600×600 box keeping its aspect ratio, giving
                ' 600×300.
                Assert.Equal(New Size(600, 300), Klein.Size)
            End Using
            ' Job 14 mit Digest: die Seite speichert ihre Felder und fragt die Version ab.
            Seite.ChkUseDigestAuth.Checked = True
            Seite.CmdGetSWVersion.PerformClick()
            Assert.Equal("Shopwareversion konnte ausgelesen werden: 5.7.19", Seite.LblFTPVerbindungMeldung.Text)
            Seite.TxtAPIPassword.Text = "falscherSchluessel"
            Seite.CmdGetSWVersion.PerformClick()
            Assert.Equal("Shopwareversion konnte NICHT ausgelesen werden.", Seite.LblFTPVerbindungMeldung.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FTP_Browser_zeigt_Ordner_und_wechselt_hinein_und_zurueck()
        Using Browser As New FrmChilkatFTPBrowser
            Browser.Show()
            Browser.txtFTPHostname.Text = "127.0.0.1"
            ' The browser uses the configured FTP port and passive mode.
            Browser.txtFTPPort.Text = FBGetProgrammParameter("FTPPORT", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
            Browser.txtFTPUSERID.Text = "shop"
            Browser.txtFTPPASSWORD.Text = "shop"
            Browser.chkFTPPassiv.Checked = True
            Browser.cmdVerbinden.PerformClick()
            Assert.Equal("/", Browser.lblPfad.Text)
            Assert.Contains(Browser.Dateiliste, Function(d) d.Filename = "media" AndAlso d.IsDirectory)
            ' Directories are listed in square brackets. The item is selected first because the
            ' double-click handler, invoked by reflection, acts on the selection.
            Browser.lvDateien.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "[media]").Selected = True
            GetType(FrmChilkatFTPBrowser).GetMethod("LvDateien_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Browser, {Nothing, EventArgs.Empty})
            Assert.Equal("/media", Browser.lblPfad.Text)
            ' Inside /media exactly the directories image and pdf are listed, in that order.
            Assert.Equal({"image", "pdf"}, Browser.Dateiliste.Where(Function(d) d.IsDirectory).Select(Function(d) d.Filename).ToArray)
            Browser.cmdZurueck.PerformClick()
            Assert.Equal("/", Browser.lblPfad.Text)
            Browser.txtFTPPASSWORD.Text = "falsch"
            ' A failed login shows one message, "FEHLER", and empties the file list.
            Assert.Equal({"FEHLER"}, MeldungenWegklicken(Sub() Browser.cmdVerbinden.PerformClick()))
            Assert.Empty(Browser.Dateiliste)
        End Using
    End Sub

End Class
