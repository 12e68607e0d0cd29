''' <summary>Zeigt die Ordner und Dateien des FTP-Servers mit den übergebenen Zugangsdaten.</summary>
Public Class FrmChilkatFTPBrowser

    ' Eigene FTP-Verbindung, damit die gemeinsame ChilkatFTP des Abgleichs unberührt bleibt.
    Private FTPBrowser As Chilkat.Ftp2
    ''' <summary>Inhalt des gerade gezeigten Ordners (Ordner zuerst).</summary>
    Public Dateiliste As New List(Of Chilkat_FTPDatei_struktur)

    ''' <summary>
    ''' Browses a remote FTP directory with its own Chilkat.Ftp2 connection, built from the form's
    ''' text boxes. Connecting first drops any earlier connection and then lists the current remote
    ''' directory. Double-clicking a folder, or going back a level, changes the directory and lists
    ''' it again. Each listing rebuilds Dateiliste and the ListView together, and every ListViewItem
    ''' carries its entry in Tag. FTPBrowser is Nothing while no connection is open, and the
    ''' handlers that use the connection check for that first.
    ''' </summary>
    Private Sub FrmChilkatFTPBrowser_Load(sender As Object, e As EventArgs) Handles Me.Load
        If lvDateien.Columns.Count = 0 Then
            lvDateien.Columns.Add("Name", 260)
            lvDateien.Columns.Add("Größe", 90, HorizontalAlignment.Right)
            lvDateien.Columns.Add("Geändert", 120)
            lvDateien.Columns.Add("Rechte", 90)
        End If
    End Sub

    Private Sub FrmChilkatFTPBrowser_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Der Aufrufer trägt die Zugangsdaten nach Show() ein; sind sie schon da, wird gleich verbunden.
        If txtFTPHostname.Text.Trim <> "" Then cmdVerbinden.PerformClick()
    End Sub

    Private Sub CmdVerbinden_Click(sender As Object, e As EventArgs) Handles cmdVerbinden.Click
        ' Dropping the previous connection first means a second click never leaves an older
        ' connection open.
        Trennen()
        Dim Port As Integer
        ' An empty or non-numeric port, such as "" or "abc", falls back to 21.
        If Not Integer.TryParse(txtFTPPort.Text.Trim, Port) Then Port = 21
        FTPBrowser = New Chilkat.Ftp2 With {
            .Hostname = txtFTPHostname.Text.Trim,
            .Username = txtFTPUSERID.Text,
            .Password = txtFTPPASSWORD.Text,
            .Port = Port,
            .Passive = chkFTPPassiv.Checked,
            .IdleTimeoutMs = 30000}
        Cursor.Current = Cursors.WaitCursor
        Dim Verbunden As Boolean = FTPBrowser.Connect()
        Cursor.Current = Cursors.Default
        If Not Verbunden Then
            Meldung = "FEHLER beim Versuch die Verbindung zum FTP Server herzustellen." & vbNewLine & FTPBrowser.LastErrorText
            Protokoll.WriteErrorEntry("FTP Browser: " & Meldung)
            lblPfad.Text = "keine Verbindung"
            lvDateien.Items.Clear()
            Dateiliste.Clear()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Disposes the failed client and sets FTPBrowser to Nothing, so the folder handlers
            ' then do nothing.
            Trennen()
            Exit Sub
        End If
        Protokoll.WriteEntry("FTP Browser verbunden mit " & txtFTPHostname.Text & ":" & Port.ToString, 999)
        OrdnerAnzeigen()
    End Sub

    ''' <summary>Liest den aktuellen Ordner des Servers ein und zeigt ihn.</summary>
    Private Sub OrdnerAnzeigen()
        ' Both lists are cleared before the Nothing check, so a missing connection shows an empty
        ' view rather than stale entries.
        Dateiliste.Clear()
        lvDateien.Items.Clear()
        If IsNothing(FTPBrowser) Then Exit Sub
        lblPfad.Text = FTPBrowser.GetCurrentRemoteDir()
        Dim Anzahl As Integer = FTPBrowser.GetDirCount()
        ' A negative count marks a failed listing, and the view then stays empty.
        If Anzahl < 0 Then
            Meldung = "Der Ordner " & lblPfad.Text & " kann nicht gelesen werden." & vbNewLine & FTPBrowser.LastErrorText
            Protokoll.WriteErrorEntry("FTP Browser: " & Meldung)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i As Integer = 0 To Anzahl - 1
            Dim Datei As Chilkat_FTPDatei_struktur
            Datei.Filename = FTPBrowser.GetFilename(i)
            Datei.Pathname = lblPfad.Text
            ' TrimEnd avoids a double slash: "/" with "data" gives "/data", and "/pub/" with
            ' "data" gives "/pub/data".
            Datei.FullFileName = lblPfad.Text.TrimEnd("/"c) & "/" & Datei.Filename
            Datei.IsDirectory = FTPBrowser.GetIsDirectory(i)
            Datei.FileLength = FTPBrowser.GetSize64(i)
            Datei.LastWriteTime = FTPBrowser.GetLastModifiedTime(i)
            Datei.Permissions = FTPBrowser.GetPermissions(i)
            Dateiliste.Add(Datei)
        Next
        ' Sorting on Not IsDirectory puts folders first because False orders before True. Names
        ' then sort case-insensitively, giving for example [bin], [Docs], a.txt, B.txt.
        Dateiliste = Dateiliste.OrderBy(Function(d) Not d.IsDirectory).ThenBy(Function(d) d.Filename, StringComparer.OrdinalIgnoreCase).ToList
        For Each Datei In Dateiliste
            Dim Eintrag As New ListViewItem(If(Datei.IsDirectory, "[" & Datei.Filename & "]", Datei.Filename))
            Eintrag.SubItems.Add(If(Datei.IsDirectory, "<Ordner>", Datei.FileLength.ToString("N0")))
            ' An entry whose time equals Date.MinValue gets an empty cell instead of a formatted
            ' date.
            Eintrag.SubItems.Add(If(Datei.LastWriteTime = Date.MinValue, "", Datei.LastWriteTime.ToString("dd.MM.yyyy HH:mm")))
            Eintrag.SubItems.Add(Datei.Permissions)
            ' The double-click handler reads the entry back from Tag, so it never has to search
            ' Dateiliste.
            Eintrag.Tag = Datei
            lvDateien.Items.Add(Eintrag)
        Next
    End Sub

    ''' <summary>Doppelklick auf einen Ordner öffnet ihn.</summary>
    Private Sub LvDateien_DoubleClick(sender As Object, e As EventArgs) Handles lvDateien.DoubleClick
        If lvDateien.SelectedItems.Count = 0 OrElse IsNothing(FTPBrowser) Then Exit Sub
        Dim Datei As Chilkat_FTPDatei_struktur = CType(lvDateien.SelectedItems(0).Tag, Chilkat_FTPDatei_struktur)
        If Not Datei.IsDirectory Then Exit Sub
        OrdnerWechseln(Datei.FullFileName)
    End Sub

    ''' <summary>Eine Ebene nach oben.</summary>
    Private Sub CmdZurueck_Click(sender As Object, e As EventArgs) Handles cmdZurueck.Click
        ' At the root "/" there is no parent to change to, so the click does nothing.
        If IsNothing(FTPBrowser) OrElse FTPBrowser.GetCurrentRemoteDir() = "/" Then Exit Sub
        OrdnerWechseln("..")
    End Sub

    Private Sub OrdnerWechseln(Ordner As String)
        ' If the change fails, the old listing stays on screen unchanged.
        If Not FTPBrowser.ChangeRemoteDir(Ordner) Then
            Meldung = "In den Ordner " & Ordner & " kann nicht gewechselt werden." & vbNewLine & FTPBrowser.LastErrorText
            Protokoll.WriteErrorEntry("FTP Browser: " & Meldung)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        OrdnerAnzeigen()
    End Sub

    Private Sub Trennen()
        If IsNothing(FTPBrowser) Then Exit Sub
        ' Any error while disconnecting is swallowed, so the reset to Nothing below always runs.
        Try
            FTPBrowser.Disconnect()
            FTPBrowser.Dispose()
        Catch ex As Exception
        End Try
        FTPBrowser = Nothing
    End Sub

    Private Sub FrmChilkatFTPBrowser_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Trennen()
    End Sub
End Class
