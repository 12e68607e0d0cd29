' Main application window: it restores and saves its own bounds through program parameters, builds
' the supplier submenus from the Lieferanten table and opens the child forms for settings and
' synchronisation. The two settings routes open a separate top-level form laid over the main
' window and then hide the main window. The synchronisation route embeds a borderless child form
' that ResizeFormular keeps fitted below the menu bar. The shared field anzeigeFormular holds
' whichever child form was opened last, and MenueDarstellung disables the menus while one is
' active. A startup timer can open a supplier's synchronisation directly by clicking one of the
' menu items that Menueleistefuellen created during Load.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports combit.ListLabel19
Imports LumenWorks.Framework.IO.Csv
Imports System.IO
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports FirebirdSql.Data.FirebirdClient
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports SynoNor.mdlSynoNor

Public Class FrmHauptform
    ''' <summary>
    ''' Dieser Klick wird zum einen durch Klick auf das entsprechende Symbol oder
    ''' durch die Auswahl aus der Menueleiste ausgelöst.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ProgrammeinstellungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemProgrammeinstellungen.Click
        ' The Abgleich and Einstellungen menus stay disabled until MenueDarstellung(True) is
        ' called again.
        MenueDarstellung(False)

        'GUI_Elemente "ausknipsen"
        Cursor.Current() = Cursors.WaitCursor
        'Einstellungen Allgemein laden und Form anzeigen
        anzeigeFormular = New FrmEinstAllgemein
        ' The form is shown first and then given the main window's exact bounds, so it appears in
        ' the same place and at the same size as the window it covers.
        anzeigeFormular.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        anzeigeFormular.Show()
        anzeigeFormular.Left = Me.Left
        anzeigeFormular.Width = Me.Width
        anzeigeFormular.Top = Me.Top
        anzeigeFormular.Height = Me.Height
        ' The main window is hidden rather than closed, so the application keeps running and
        ' anzeigeFormular stays referenced while the settings form is in use.
        Me.Visible = False
        'GUI_Elemente "einknipsen"
        Cursor.Current() = Cursors.Default
    End Sub
    Private Sub ToolStripMenuItemBeenden_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemBeenden.Click
        Dim blnKeinGenerischesFormular As Boolean = False
        ' When a settings form or the preview is open, Beenden closes only that form and the main
        ' window stays open. A second Beenden then takes the branch below and closes the main
        ' window.
        If FormIsLoaded("frmEinstAllgemein") Or FormIsLoaded("frmEinstLieferanten") Then
            anzeigeFormular.Close()
            blnKeinGenerischesFormular = True
        End If

        If FormIsLoaded("frmVorschau") Then
            FrmVorschau.Close()
            blnKeinGenerischesFormular = True
        End If

        ' This runs only when none of the named forms is loaded. A failure while closing a
        ' leftover anzeigeFormular, for example one already disposed, is swallowed so the main
        ' window still closes.
        If blnKeinGenerischesFormular = False Then
            Try
                If Not IsNothing(anzeigeFormular) Then
                    anzeigeFormular.Close()
                End If
            Catch ex As Exception
            End Try

            ' Closing raises FormClosing, which stores the window bounds for the next start.
            Me.Close()
        End If

    End Sub

    Private Sub ToolStripMenuItemHilfedateiAufrufen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHilfedateiAufrufen.Click
        ' The help file is looked up next to the executable and opened through the shell's file
        ' association by Process.Start.
        Dim Hilfedatei As String = Application.StartupPath + "\ShopObdetixFlex Anleitung.pdf"
        'Pruefe ob Datei existiert 
        If System.IO.File.Exists(Hilfedatei) = False Then
            Meldung = "Kann Hilfedatei: " & Hilfedatei & " nicht finden."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MsgBox(Meldung)
            ' A missing help file is logged and shown to the user, as are errors from Process.Start.
            Exit Sub
        End If
        Try
            Process.Start(Hilfedatei)
        Catch ex As Exception
            Meldung = "Kann Hilfedatei: " & Hilfedatei & " nicht öffnen." & vbNewLine & ex.Message
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MsgBox(Meldung)
        End Try

    End Sub

    Private Sub ToolStripMenuItemFernwartungStarten_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFernwartungStarten.Click
        FrmDownload.Fernwartung_starten()
    End Sub

    Private Sub ToolStripMenuItemAufNeueProgrammversionPrüfen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemAufNeueProgrammversionPrüfen.Click
        ' Passing False makes the dialog appear even when no newer version exists.
        Programmversion_pruefen(False)
    End Sub

    ''' <summary>Silent: das Fenster erscheint nur, wenn es eine neuere Version gibt (Prüfung beim Start).</summary>
    Public Sub Programmversion_pruefen(Silent As Boolean)
        ' The shared Updatecheck settings are filled in before the dialog is created, because the
        ' dialog works from them; only full releases are checked, not betas.
        Updatecheck.CheckforBeta = False
        Updatecheck.CheckforFull = True
        Updatecheck.URL_PHP_BETA = ""
        Updatecheck.URL_PHP_FULL = "https://www.softwarehaus.example/Dateien/SynoNor/SynoNorVersion.php"
        Updatecheck.CurrentFullVersion = 1530
        Updatecheck.ChangeURLPath = "https://www.softwarehaus.example/Dateien/SynoNor/SynoNorChange.txt"
        Updatecheck.Silent = Silent
        Dim frmCheckForUpdates As New FrmCheckforUpdates
        ' The check runs modally, so the main window waits until the dialog is closed.
        frmCheckForUpdates.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItemProtokollordnerÖffnen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemProtokollordnerÖffnen.Click
        Protokollordneröffnen()
    End Sub

    Private Sub ToolStripMenuItemAnregungenProblemeMelden_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemAnregungenProblemeMelden.Click
        ' The SMTP settings are read from the program parameters on every click, so changed
        ' settings apply without a restart. The password is read with the PASSWORD parameter type,
        ' the other values as strings.
        FeedbackReceiver.SMTPAbsender = CStr(FBGetProgrammParameter("SMTPAbsender", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        FeedbackReceiver.SMTPAuthPassword = CStr(FBGetProgrammParameter("SMTPAuthPassword", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing))
        FeedbackReceiver.SMTPAuthUser = CStr(FBGetProgrammParameter("SMTPAuthUserName", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ' A run inside the development environment sends feedback to a different recipient than an
        ' installed build.
        If IsIde() Then
            FeedbackReceiver.SMTPEmpfaenger = "service@softwarehaus.example"
        Else
            FeedbackReceiver.SMTPEmpfaenger = "info@softwarehaus.example"
        End If

        ' The stored port is read as a string and converted, with 25 passed as the fallback value.
        FeedbackReceiver.SMTPPort = IntegerNotDBNull(CStr(FBGetProgrammParameter("SMTPPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)), 25)
        FeedbackReceiver.SMTPServer = CStr(FBGetProgrammParameter("SMTPServer", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ' The default instance of the feedback form is shown non-modally and placed 10 pixels
        ' below the top of the main window.
        FrmFeedback.Show()
        FrmFeedback.BringToFront()
        FrmFeedback.Left = Me.Left
        FrmFeedback.Top = Me.Top + 10
    End Sub

    Private Sub FrmHauptform_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    Private Sub FrmHauptform_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' These four values are the ones Load reads back. A minimized window reports large
        ' negative coordinates, which Load resets to 0 on the next start.
        FBSetProgrammParameter("frmHauptform_left", FBProgramParameterType.INTEGER, Me.Left, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmHauptform_top", FBProgramParameterType.INTEGER, Me.Top, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmHauptform_height", FBProgramParameterType.INTEGER, Me.Height, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmHauptform_width", FBProgramParameterType.INTEGER, Me.Width, "APPPARAMETER", Nothing)
        FrmSplashScreen.Close()
    End Sub


    Private Sub FrmHauptform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The diagnosis button is hidden outside the development environment.
        If IsIde() = False Then
            cmdDiagnose.Visible = False
        End If
        Protokoll.WriteEntry("Hauptformular wird geöffnet...", 999)
        'Hier wurde das Handle ausgelesen, so dass das Formular beim erneuten Start an die gleiche
        'Position und mit der gleichen Groesse geöffnet wird
        Me.Height = CInt(FBGetProgrammParameter("frmHauptform_height", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        Me.Top = CInt(FBGetProgrammParameter("frmHauptform_top", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        Me.Left = CInt(FBGetProgrammParameter("frmHauptform_left", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        Me.Width = CInt(FBGetProgrammParameter("frmHauptform_width", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        'Fangkontrolle, wegen nicht sichtbar gemachtem Menü
        If Me.Height < 200 Then
            Me.Height = 200
        End If
        If Me.Width < 400 Then
            Me.Width = 400
        End If
        If Me.Left < 0 Then
            Me.Left = 0
        End If
        If Me.Top < 0 Then
            Me.Top = 0
        End If
        'Lieferanten-Menueleiste fuellen
        Menueleistefuellen()
        'Hintergrundbild anzeigen
        Hintergrundbild_laden()
        ' The shop version and licence labels are filled after the menus and the background, so a
        ' slow version query happens last.
        Status_Eintragen()
        WindowState = FormWindowState.Normal
        Me.BringToFront()
    End Sub
    Public Sub Status_Eintragen()
        ' Only for these three values of SWVersionInteger is the version queried again over HTTP.
        ' For any other value the version string already held is shown.
        If SWVersionInteger = 0 Or SWVersionInteger = 1000 Or SWVersionInteger = 4000 Then
            Shopware5_APIGetVersion_HTTP()
        End If

        ' An empty version string is shown as "???".
        If SWversionString <> "" Then
            lblStatus_Shopwareversion.Text = "Shop: " & SWversionString
        Else
            lblStatus_Shopwareversion.Text = "Shop: ???"
        End If
        lblStatus_SLProgrammversion.Text = GetProgrammversion(False)
        'Pruefe, ob Lizenz OK ist
        If SynoNorLizenz.Keine_Lizenzdatei_gefunden = True Then
            lblStatus_Lizenzbis.Text = "Keine Lizenzdatei gefunden"
            lblStatus_Lizenzbis.BackColor = Color.Pink
        Else
            lblStatus_Lizenzbis.Text = "Lizenz bis: " & Trim(SynoNorLizenz.Endedatum.ToShortDateString)
            Try
                ' DateDiff counts the days from the end date to today, and Math.Abs makes the test
                ' symmetric. An end date 5 days ahead gives 5 and turns the label pink; one 5 days
                ' past also gives 5 and turns it pink; one 20 days past gives 20 and leaves the
                ' colour unchanged. An exception here is swallowed, so the label then keeps its
                ' default colour.
                If Math.Abs(DateDiff(DateInterval.Day, SynoNorLizenz.Endedatum, Now())) < 10 Then
                    lblStatus_Lizenzbis.BackColor = Color.Pink
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    Public Sub Hintergrundbild_laden()
        ' The parameter holds either the marker <STANDARD>, compared without regard to case, or a
        ' path to an image file.
        Dim strHGbild As String = FBGetProgrammParameter("SLHINTERGRUNDBILD", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString

        Try
            If strHGbild.ToUpper = "<STANDARD>" Then
                Me.BackgroundImage = My.Resources.SynoNorHintergrund
                Me.BackgroundImageLayout = ImageLayout.Zoom
            Else
                If File.Exists(strHGbild) Then
                    Dim imagHGbild As Image
                    ' GDI+ needs the source stream to stay open for the life of an image loaded
                    ' from it. Copying the image into a new Bitmap lets both Using blocks release
                    ' the file, so it is not kept locked.
                    Using fsHGbild As FileStream = File.Open(strHGbild, FileMode.Open)
                        Using imagQuelle As Image = Image.FromStream(fsHGbild)
                            imagHGbild = New Bitmap(imagQuelle)
                        End Using
                    End Using
                    Me.BackgroundImage = imagHGbild
                    Me.BackgroundImageLayout = ImageLayout.Zoom
                    Me.Refresh()
                Else
                    ' A configured path that no longer exists clears the background. Any exception
                    ' leaves the previous background in place.
                    Me.BackgroundImage = Nothing
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FrmHauptform_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResizeFormular()
    End Sub
    ''' <summary>
    ''' Bei Ressize Hauptformular muss auch die Groesse des
    ''' anzeigenden Unterformulars angepasst werden
    ''' </summary>
    Sub ResizeFormular()
        ' This only has an effect once a child form has been opened; before that anzeigeFormular
        ' is Nothing and the method returns at once.
        Try
            If IsNothing(anzeigeFormular) Then
                Exit Sub
            End If
            anzeigeFormular.Left = 0
            ' For the embedded synchronisation form these coordinates are relative to the main
            ' window's client area, so the child sits directly below the menu bar.
            anzeigeFormular.Top = Menuleiste.Height
            ' Worked example: a client height of 600 with a 24-pixel menu bar gives 576.
            anzeigeFormular.Height = Me.ClientSize.Height - Menuleiste.Height
            anzeigeFormular.Width = Me.Width
            anzeigeFormular.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A single flag switches both the synchronisation menu and the settings menu, so they are
    ''' always enabled or disabled together.
    ''' </summary>
    Public Sub MenueDarstellung(ByVal wirdDargestellt As Boolean)
        ToolStripMenuItemAbgleich.Enabled = wirdDargestellt
        ToolStripMenuItemEinstellungen.Enabled = wirdDargestellt
    End Sub

    ''' <summary>
    ''' Loginform verbergen, da Anmeldung allgemein erfolgreich
    ''' Ist dieses Shown feuert wenn das Formular das erste Mal angezeigt wird
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmHauptform_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Steuerelemente freigeben
        FrmLogin.Hide()
        'Maximale Protokollierung setzen falls gesetzt
        If Protokoll_Protokollierstufe = 10 Then
            ' The check mark mirrors the logging level: 10 shows it checked, and any other level
            ' shows it unchecked.
            ToolStripMenuItemMaximaleProtokollierung.Checked = True
        Else
            ToolStripMenuItemMaximaleProtokollierung.Checked = False
        End If
    End Sub

    Public Sub Menueleistefuellen()
        'Menueleiste füllen
        Dim NeueMenueItem As ToolStripMenuItem = Nothing
        Dim strSQLSelect As String = ""
        Dim dr As DataRow
        Dim tsmenueeinstellungen As ToolStripMenuItem
        Dim tsmenueabgleich As ToolStripMenuItem
        tsmenueeinstellungen = ToolStripMenuItemLieferant
        tsmenueabgleich = ToolStripMenuItemAbgleich
        ' Both submenus are emptied before they are rebuilt, so repeated calls, for example after
        ' suppliers change, do not duplicate entries.
        If tsmenueeinstellungen.DropDownItems.Count > 0 Then
            While tsmenueeinstellungen.DropDownItems.Count > 0
                tsmenueeinstellungen.DropDownItems.RemoveAt(0)
            End While
        End If
        If tsmenueabgleich.DropDownItems.Count > 0 Then
            While tsmenueabgleich.DropDownItems.Count > 0
                tsmenueabgleich.DropDownItems.RemoveAt(0)
            End While
        End If
        'Ueberschriften laden
        strSQLSelect = "Select id,Liefname,liefkuerzel from Lieferanten order by liefname;"
        ' The query result goes into the shared FBDataset table "Lieferanten", sorted by supplier
        ' name, and the loop below reads it from there.
        FBFillDataset("Lieferanten", FBDataAdapter_Lieferanten, "", strSQLSelect, "", Nothing, Nothing)
        'Hauptmenue durchlaufen und die Menuepunkte erzeugen
        For Each dr In FBDataset.Tables("Lieferanten").Rows
            tsmenueeinstellungen = ToolStripMenuItemLieferant
            NeueMenueItem = New ToolStripMenuItem
            dr("ID").ToString()
            ' The Name is "ID,LIEFKUERZEL", which both click handlers split at the comma. The Text
            ' is the trimmed abbreviation, a dash and the name, with a null name read as an empty
            ' string. For example, ID 7, abbreviation "XY " and name "Muster" give the Name "7,XY
            ' " and the Text "XY-Muster".
            NeueMenueItem.Name = dr("ID").ToString + "," + dr("LIEFKUERZEL").ToString
            NeueMenueItem.Text = dr("LIEFKUERZEL").ToString.Trim + "-" + StringNOTDBNull(dr("LIEFNAME"), "")
            AddHandler NeueMenueItem.Click, AddressOf LieferantEinstellungen_Click
            ' Each supplier row produces two items with the same Name: one under the settings menu
            ' and one under the synchronisation menu, each with its own click handler.
            tsmenueeinstellungen.DropDownItems.Add(NeueMenueItem)
            tsmenueeinstellungen = NeueMenueItem

            tsmenueabgleich = ToolStripMenuItemAbgleich
            NeueMenueItem = New ToolStripMenuItem
            dr("ID").ToString()
            NeueMenueItem.Name = dr("ID").ToString + "," + dr("LIEFKUERZEL").ToString
            NeueMenueItem.Text = dr("LIEFKUERZEL").ToString.Trim + "-" + StringNOTDBNull(dr("LIEFNAME"), "")
            AddHandler NeueMenueItem.Click, AddressOf LieferantAbgleich_Click
            tsmenueabgleich.DropDownItems.Add(NeueMenueItem)
            tsmenueabgleich = NeueMenueItem
        Next

        ' When there are no suppliers, synchronisation is disabled because its menu would be
        ' empty.
        If FBDataset.Tables("Lieferanten").Rows.Count = 0 Then
            ToolStripMenuItemAbgleich.Enabled = False
            Exit Sub
        End If

        ToolStripMenuItemAbgleich.Enabled = True

    End Sub
    ''' <summary>
    ''' Direkt nach dem Laden des Formulars prüfen
    ''' Wird nur ausgelöst durch direkte Auswahl aus dem Menü
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LieferantEinstellungen_Click(sender As Object, e As EventArgs)
        Dim strArray() As String

        ' Index 0 of the split Name is the supplier ID and index 1 is the abbreviation, as built
        ' in Menueleistefuellen.
        strArray = Split(CType(sender, ToolStripMenuItem).Name, ",")
        Cursor.Current() = Cursors.WaitCursor
        'Buffer-Eintraege loeschen
        FBHashProgrammParameter.Clear()

        'MySql-Datenbank prüfen - bis sicher, dass die Verbindung zur Obdetix-Datenbank immer
        'vorhanden ist

        If Mysql_CheckTableState() = False Then
            Meldung = "Kann keine Verbindung zur MySQL Shop-Datenbank aufbauen." + vbNewLine
            Meldung += "Bitte prüfen Sie die Einstellungen unter 'Programmeinstellungen'."
            Protokoll.WriteErrorEntry(Meldung)
            Cursor.Current() = Cursors.Default
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        MenueDarstellung(False)
        ' The current supplier is set before the settings form is created and shown, so the form
        ' can use it from the start.
        AktuellerLieferantKuerzel = strArray(1)
        AktuellerLieferantID = CInt(strArray(0))
        anzeigeFormular = New FrmEinstLieferanten
        anzeigeFormular.FormBorderStyle = FormBorderStyle.Sizable
        anzeigeFormular.Show()
        anzeigeFormular.Left = Me.Left
        anzeigeFormular.Width = Me.Width
        anzeigeFormular.Top = Me.Top
        anzeigeFormular.Height = Me.Height
        Me.Visible = False
        Cursor.Current() = Cursors.Default
    End Sub
    Private Sub LieferantAbgleich_Click(sender As Object, e As EventArgs)
        'Vor allen Dingen muss die Lizenz geprüft werden
        If SynoNorLizenz.Keine_Lizenzdatei_gefunden = True Then
            Meldung = "Es wurde keine gültige Lizenzdatei gefunden - ein Abgleich ist NICHT möglich." & vbNewLine
            Meldung &= "Über ? --> Lizenz können Sie einmalig eine kostenlose Monatslizenz beantragen."
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        'Shopadresse von Lizenz und Programmparameter holen un auf Ungleich pruefen
        Dim shopadresse As String
        Dim strshopadresse = CStr(FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)).Trim.ToLower
        shopadresse = strshopadresse
        shopadresse = Replacestr(shopadresse, "http://", "")
        shopadresse = Replacestr(shopadresse, "https://", "")
        shopadresse = Replacestr(shopadresse, "http:\\", "")
        shopadresse = Replacestr(shopadresse, "https:\\", "")
        ' The licence address check is skipped when running in the development environment.
        If Not IsIde() Then
            ' The test is containment, not equality, so any licence website that includes the
            ' stripped shop address is accepted.
            If SynoNorLizenz.Webseite.ToLower.Contains(shopadresse) = False Then
                Meldung = "Die Shopadresse im SynoNor: " + vbNewLine +
                strshopadresse + vbNewLine +
                "passt nicht zu der Webadresse aus der Lizenzdatei: " + vbNewLine +
                SynoNorLizenz.Webseite + vbNewLine
                Meldung += "Ein Abgleich ist nicht möglich." + vbNewLine
                Meldung += "Bitte setzen Sie sich mit Allerex in Verbindung."
                MessageBox.Show(Meldung)
                Exit Sub
            End If
        End If

        Dim strArray() As String
        strArray = Split(CType(sender, ToolStripMenuItem).Name, ",")
        Cursor.Current() = Cursors.WaitCursor
        MenueDarstellung(False)
        AktuellerLieferantKuerzel = strArray(1)
        AktuellerLieferantID = CInt(strArray(0))
        anzeigeFormular = New FrmAbgleich
        ' Unlike the settings forms, the synchronisation form is embedded as a borderless child
        ' control of the main window, which stays visible. ResizeFormular then fits it below the
        ' menu bar.
        anzeigeFormular.TopLevel = False
        anzeigeFormular.Parent = Me
        anzeigeFormular.FormBorderStyle = FormBorderStyle.None
        anzeigeFormular.WindowState = FormWindowState.Normal
        anzeigeFormular.Show()
        ResizeFormular()
        Cursor.Current() = Cursors.Default
    End Sub

    Private Sub LizenzToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LizenzToolStripMenuItem.Click
        FrmLizenzanforderung.Show()
        FrmLizenzanforderung.Left = Me.Left
        FrmLizenzanforderung.Top = Me.Top + 10
    End Sub

    Private Sub CmdDiagnose_Click(sender As Object, e As EventArgs) Handles cmdDiagnose.Click
    End Sub

    Private Sub Timer_Programmstart_Tick(sender As Object, e As EventArgs) Handles Timer_Programmstart.Tick
        Dim grppara As ToolStripMenuItem
        Dim liefID As Long
        Dim lieferantenkuerzel As String
        ' The timer is switched off first, so this startup action runs only once.
        Timer_Programmstart.Enabled = False


        If Not Programmstartparameter.Lieferant = "" Then
            lieferantenkuerzel = Programmstartparameter.Lieferant
            'Lieferantenkuerzel pruefen
            liefID = FBGetIDVALUE("Select id from LIEFERANTEN where liefkuerzel='" + lieferantenkuerzel.Replace("'", "''") + "'", Nothing)
            If liefID = 0 Then
                MessageBox.Show("Das eingegebene Lieferantenkürzel kann nicht gefunden werden.")
                Exit Sub
            End If
            'Lieferantenabgleich kann direkt aufgerufen werden
            For Each grppara In ToolStripMenuItemAbgleich.DropDownItems
                ' Item names are built in Menueleistefuellen as "ID,LIEFKUERZEL" from the
                ' untrimmed stored abbreviation. The item is matched by its ID part; for example,
                ' ID 12 with abbreviation "ABC" gives "12,ABC".
                If Split(grppara.Name, ",")(0) = CStr(liefID) Then
                    ' PerformClick goes through LieferantAbgleich_Click, so the licence and shop
                    ' address checks apply to a start from the command line as well. If no item
                    ' matches, nothing happens.
                    grppara.PerformClick()
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub StatusStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip.ItemClicked
        ' Clicking any item of the status strip opens the stored shop address in the default
        ' browser. A failure is logged and shown as a warning.
        Dim shopadresse As String = CStr(FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Try
            Process.Start(shopadresse)
            BringToFront()
        Catch ex As Exception
            Meldung = "Fehler beim Versuch die Shopadresse im Standard-Browser zu öffnen."
            Protokoll.WriteEntry("cmdInternetShopoeffnen_Click: " & Meldung, 999)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripStatusOpenShop_Click(sender As Object, e As EventArgs) Handles ToolStripStatusOpenShop.Click
        ' This handler also adds the exception text to the message it logs and shows.
        Dim shopadresse As String = CStr(FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Try
            Process.Start(shopadresse)
            BringToFront()
        Catch ex As Exception
            Meldung = "Fehler beim Versuch die Shopadresse im Standard-Browser zu öffnen." + vbNewLine + ex.Message
            Protokoll.WriteEntry("ToolStripStatusOpenShop_Click: " & Meldung, 999)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripMenuItemChangeLogNeuerungenAnsehen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemChangeLogNeuerungenAnsehen.Click
        ' The change log is shown modally from the same change file that the update check uses.
        Dim changeform As New FrmChangelog("https://www.softwarehaus.example/Dateien/SynoNor/SynoNorChange.txt")
        changeform.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItemInfo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemInfo.Click
        ' The default instance of the info form is shown non-modally, 10 pixels below the top of
        ' the main window.
        FrmInfo.Show()
        FrmInfo.Left = Me.Left
        FrmInfo.Top = Me.Top + 10
    End Sub

    Private Sub ToolStripMenuItemMaximaleProtokollierung_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemMaximaleProtokollierung.Click
        ' The checked state sets the logging level to 10 or 0, and Shown maps these values back
        ' onto the check mark.
        If ToolStripMenuItemMaximaleProtokollierung.Checked = True Then
            Protokoll_Protokollierstufe = 10
        Else
            Protokoll_Protokollierstufe = 0
        End If
    End Sub
End Class
