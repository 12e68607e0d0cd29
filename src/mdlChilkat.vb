Imports System.IO

''' <summary>
''' The shared Chilkat objects (FTP, HTTP, JSON, REST, SSH tunnel) and the FTP helpers built on them.
''' No licence or unlock key is made or checked: "Unlock_and_initialize" only creates missing objects.
''' </summary>
Module mdlChilkat
    Public ChilkatFTP As Chilkat.Ftp2
    ''' <summary>Shared HTTP object; callers set Login/Password/BasicAuth/DigestAuth before each use.</summary>
    Public ChilKatHTTP As Chilkat.Http
    ''' <summary>False makes the next ChilkatHTTP_Unlock_and_initialize start with a fresh HTTP object.</summary>
    Public ChilKatHTTP_Unlocked As Boolean
    Public ChilkatJSON As Chilkat.JsonObject
    Public ChilkatRest As Chilkat.Rest
    ''' <summary>Busy flag around requests on the shared HTTP object (set and cleared by the callers).</summary>
    Public ChilkatHTTP_Execute As Boolean
    Public ChilkatHttpResponse As Chilkat.HttpResponse

    ' The one SSH tunnel to the shop's MySQL and the settings it was opened with.
    Private ChilkatSSHTunnel As Chilkat.SshTunnel
    Private SSHTunnelDaten As Chilkat_SSHTunnel_Struktur

    ''' <summary>Creates the JSON and REST objects if they do not exist yet.</summary>
    Public Sub ChilkatGLOB_Unlock_and_initialize()
        If IsNothing(ChilkatJSON) Then ChilkatJSON = New Chilkat.JsonObject
        If IsNothing(ChilkatRest) Then ChilkatRest = New Chilkat.Rest
    End Sub

    ''' <summary>Creates the HTTP object if it is missing or ChilKatHTTP_Unlocked was cleared (then anew, without credentials).</summary>
    Public Sub ChilkatHTTP_Unlock_and_initialize()
        ChilkatGLOB_Unlock_and_initialize()
        If IsNothing(ChilKatHTTP) Or Not ChilKatHTTP_Unlocked Then
            ChilKatHTTP = New Chilkat.Http
            ChilKatHTTP_Unlocked = True
        End If
    End Sub

    ''' <summary>Creates the FTP object if it does not exist; ChilkatFtp_Verbindung_Aufbauen sets it up and connects.</summary>
    Public Sub ChilkatFTP_Unlock_and_initialize()
        ChilkatGLOB_Unlock_and_initialize()
        If IsNothing(ChilkatFTP) Then ChilkatFTP = New Chilkat.Ftp2
    End Sub

    ''' <summary>True if the remote folder exists (e.g. "/media/"); the current remote folder stays as it was.</summary>
    Public Function ChilKatFTP_ExistsDir(remotePath As String) As Boolean
        If IsNothing(ChilkatFTP) Then Return False
        Dim bisher As String = ChilkatFTP.GetCurrentRemoteDir()
        If Not ChilkatFTP.ChangeRemoteDir(remotePath) Then
            Log("FTP-Ordner nicht vorhanden: " & remotePath & vbNewLine & ChilkatFTP.LastErrorText, 10)
            Return False
        End If
        ChilkatFTP.ChangeRemoteDir(bisher)
        Return True
    End Function

    ''' <summary>True if the remote file exists (a folder of that name does not count).</summary>
    Public Function ChilkatFTP_ExistsFile(remotePath As String) As Boolean
        Return ChilkatFTP_GetFileSize(remotePath) >= 0
    End Function

    ''' <summary>Size of the remote file in bytes; -1 if it does not exist, is a folder or cannot be asked for.</summary>
    Public Function ChilkatFTP_GetFileSize(remotePath As String) As Long
        If IsNothing(ChilkatFTP) Then Return -1
        Dim groesse As Long = ChilkatFTP.GetSizeByName64(remotePath)
        If groesse < 0 Then Log("FTP-Dateigröße nicht ermittelbar (Datei fehlt?): " & remotePath & vbNewLine & ChilkatFTP.LastErrorText, 10)
        Return groesse
    End Function

    ''' <summary>Renames (or moves) a remote file; a failure is written to the error log.</summary>
    Public Sub ChilKatFTP_RenameFile(alterName As String, neuerName As String)
        If IsNothing(ChilkatFTP) OrElse Not ChilkatFTP.RenameRemoteFile(alterName, neuerName) Then
            LogFehler("ChilKatFTP_RenameFile: " & alterName & " -> " & neuerName & " konnte nicht umbenannt werden." &
                      If(IsNothing(ChilkatFTP), "", vbNewLine & ChilkatFTP.LastErrorText))
        End If
    End Sub

    ''' <summary>
    ''' Uploads localFile to remoteFile. OrdnerAnlegen: missing remote folders are created (e.g. the hashed
    ''' media/image/ab/cd/ef/ folders). Ueberschreiben: an existing remote file is replaced; otherwise it is
    ''' left alone and the result is "existing". empty: a path is missing; sourcenotfound: no local file;
    ''' error: the upload failed (ChilkatFTP.LastErrorText says why).
    ''' </summary>
    Public Function ChilkatFTP_Uploadfile(localFile As String, remoteFile As String, OrdnerAnlegen As Boolean, Ueberschreiben As Boolean) As Chilkat_Upload_Result
        If String.IsNullOrEmpty(localFile) OrElse String.IsNullOrEmpty(remoteFile) Then Return Chilkat_Upload_Result.empty
        If Not File.Exists(localFile) Then
            LogFehler("ChilkatFTP_Uploadfile: Die lokale Datei wurde nicht gefunden: " & localFile)
            Return Chilkat_Upload_Result.sourcenotfound
        End If
        If IsNothing(ChilkatFTP) Then
            LogFehler("ChilkatFTP_Uploadfile: Es besteht keine FTP Verbindung. " & remoteFile)
            Return Chilkat_Upload_Result.error
        End If

        If Not Ueberschreiben AndAlso ChilkatFTP.GetSizeByName64(remoteFile) >= 0 Then
            Log("ChilkatFTP_Uploadfile: Die Datei ist bereits vorhanden und wird nicht überschrieben: " & remoteFile, 10)
            Return Chilkat_Upload_Result.existing
        End If

        If ChilkatFTP.PutFile(localFile, remoteFile) Then Return Chilkat_Upload_Result.success

        If OrdnerAnlegen AndAlso ChilkatFTP.IsConnected Then
            ' Every folder of the path is created from the top down; folders that exist just refuse.
            Dim teile() As String = remoteFile.Replace("\"c, "/"c).Split("/"c)
            Dim pfad As String = If(remoteFile.StartsWith("/") Or remoteFile.StartsWith("\"), "/", "")
            For i As Integer = 0 To teile.Length - 2
                If teile(i) = "" Then Continue For
                pfad &= teile(i)
                ChilkatFTP.CreateRemoteDir(pfad)
                pfad &= "/"
            Next
            If ChilkatFTP.PutFile(localFile, remoteFile) Then Return Chilkat_Upload_Result.success
        End If

        LogFehler("ChilkatFTP_Uploadfile: " & localFile & " -> " & remoteFile & " konnte nicht hochgeladen werden." & vbNewLine & ChilkatFTP.LastErrorText)
        Return Chilkat_Upload_Result.error
    End Function

    ''' <summary>
    ''' Opens the SSH tunnel to the shop's MySQL: SSHTunnelListenIP (empty: 127.0.0.1):SSHTunnelLocalPort here is
    ''' forwarded through SSHTunnelHost:SSHTunnelPort to 127.0.0.1:SSHTunnelRemotePort as the SSH server sees it.
    ''' An open tunnel with the same settings is kept unless ResetVerbindung. Returns "" or the error text.
    ''' </summary>
    Public Function ChilkatSSHTunnel_Verbindung_Aufbauen(ResetVerbindung As Boolean, daten As Chilkat_SSHTunnel_Struktur) As String
        If Not ResetVerbindung AndAlso Not IsNothing(ChilkatSSHTunnel) AndAlso ChilkatSSHTunnel.IsAccepting AndAlso daten.Equals(SSHTunnelDaten) Then
            Return ""
        End If
        If Not IsNothing(ChilkatSSHTunnel) Then
            ChilkatSSHTunnel.CloseTunnel()
            ChilkatSSHTunnel = Nothing
        End If

        Dim host As String = If(daten.SSHTunnelHost, "").Trim()
        Dim listenIP As String = If(daten.SSHTunnelListenIP, "").Trim()
        If listenIP = "" Then listenIP = "127.0.0.1"
        Dim sshPort As Integer = If(daten.SSHTunnelPort > 0, daten.SSHTunnelPort, 22)
        Dim remotePort As Integer = If(daten.SSHTunnelRemotePort > 0, daten.SSHTunnelRemotePort, 3306)
        Dim localPort As Integer = If(daten.SSHTunnelLocalPort > 0, daten.SSHTunnelLocalPort, 3306)
        If host = "" Then Return "SSH Tunnel: Es ist kein SSH Server (Hostname) angegeben."

        Dim tunnel As New Chilkat.SshTunnel
        If Not tunnel.Connect(host, sshPort) Then
            Return "SSH Tunnel: Der SSH Server " & host & ":" & sshPort.ToString & " ist nicht erreichbar." & vbNewLine & tunnel.LastErrorText
        End If
        If Not tunnel.AuthenticatePw(If(daten.SSHTunnelUsername, ""), If(daten.SSHTunnelPassword, "")) Then
            tunnel.CloseTunnel()
            Return "SSH Tunnel: Die Anmeldung am SSH Server " & host & " als '" & daten.SSHTunnelUsername & "' ist fehlgeschlagen." & vbNewLine & tunnel.LastErrorText
        End If
        tunnel.ListenBindIpAddress = listenIP
        tunnel.DestHostname = "127.0.0.1"
        tunnel.DestPort = remotePort
        If Not tunnel.BeginAccepting(localPort) Then
            tunnel.CloseTunnel()
            Return "SSH Tunnel: Der lokale Port " & listenIP & ":" & localPort.ToString & " kann nicht geöffnet werden." & vbNewLine & tunnel.LastErrorText
        End If

        ChilkatSSHTunnel = tunnel
        SSHTunnelDaten = daten
        Log("SSH Tunnel steht: " & listenIP & ":" & localPort.ToString & " -> " & host & ":" & sshPort.ToString & " -> 127.0.0.1:" & remotePort.ToString, 10)
        Return ""
    End Function

    Private Sub Log(text As String, stufe As Integer)
        If Not IsNothing(Protokoll) Then Protokoll.WriteEntry(text, stufe)
    End Sub

    Private Sub LogFehler(text As String)
        If Not IsNothing(Protokoll) Then Protokoll.WriteErrorEntry(text)
    End Sub
End Module
