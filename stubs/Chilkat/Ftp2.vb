' Stand-in for the Chilkat .NET library: Ftp2, an FTP client handing every command on to FtpWebRequest.
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Chilkat

    ''' <summary>
    ''' FTP client. Connect checks the login; each later call is one FtpWebRequest with the kept settings.
    ''' Remote paths starting with "/" are taken from the login folder (ftp://host:port/), others from
    ''' the current remote folder (ChangeRemoteDir).
    ''' </summary>
    Public Class Ftp2
        Public Property Hostname As String = ""
        Public Property Username As String = ""
        Public Property Password As String = ""
        Public Property Port As Integer = 21
        Public Property Passive As Boolean = True
        ''' <summary>Implicit TLS; FtpWebRequest cannot do it, so Connect fails with a clear text.</summary>
        Public Property Ssl As Boolean
        ''' <summary>Explicit TLS (AUTH TLS).</summary>
        Public Property AuthTls As Boolean
        Public Property IdleTimeoutMs As Integer = 30000
        ''' <summary>Wildcard (* and ?) for the entries GetDirCount lists.</summary>
        Public Property ListPattern As String = "*"
        Public Property LastErrorText As String = ""
        ''' <summary>0 ok, 1 no host name, 2 DNS failure, 6 timeout, 7 rejected, 100 TLS not possible, 103 TLS handshake, 301 login failure, 5 other.</summary>
        Public ReadOnly Property ConnectFailReason As Integer
            Get
                Return failReason
            End Get
        End Property
        Public ReadOnly Property IsConnected As Boolean
            Get
                Return connected
            End Get
        End Property

        Private failReason As Integer
        Private connected As Boolean
        Private currentDir As String = ""
        Private loginDir As String = ""
        Private ReadOnly group As String = Guid.NewGuid().ToString()
        Private ReadOnly entries As New List(Of Entry)

        Private Class Entry
            Public Name As String
            Public IsDir As Boolean
            Public Size As Long
            Public Modified As Date
            Public Permissions As String
        End Class

        ' Hosts that an Ftp2 reaches with TLS: their certificates are not checked (hosting providers' FTP servers
        ' often present self-signed ones). Mono names the host as the sender of the check, .NET the FtpWebRequest.
        Private Shared ReadOnly tlsHosts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Shared Sub New()
            Dim previous = ServicePointManager.ServerCertificateValidationCallback
            ServicePointManager.ServerCertificateValidationCallback =
                Function(sender, cert, chain, errors)
                    If TypeOf sender Is FtpWebRequest Then Return True
                    If TypeOf sender Is String Then
                        SyncLock tlsHosts
                            If tlsHosts.Contains(CStr(sender)) Then Return True
                        End SyncLock
                    End If
                    If previous IsNot Nothing Then Return previous(sender, cert, chain, errors)
                    Return errors = Security.SslPolicyErrors.None
                End Function
        End Sub

        ''' <summary>Logs in (PWD on the login folder). False with ConnectFailReason and LastErrorText on failure.</summary>
        Public Function Connect() As Boolean
            connected = False
            failReason = 0
            currentDir = ""
            LastErrorText = ""
            If String.IsNullOrEmpty(Hostname) Then
                failReason = 1
                LastErrorText = "No hostname."
                Return False
            End If
            If Ssl Then
                failReason = 100
                LastErrorText = "Implicit SSL/TLS (FTPS on its own port) is not supported by this FTP client; use explicit TLS (AUTH TLS) or plain FTP."
                Return False
            End If
            Dim result As String = Nothing
            If Not Run(WebRequestMethods.Ftp.PrintWorkingDirectory, "/", result, True) Then Return False
            ' 257 "/home/shop" is the current directory.
            Dim m = Regex.Match(If(result, ""), """(.*)""")
            loginDir = If(m.Success, m.Groups(1).Value.Replace("""""", """").TrimEnd("/"c), "")
            connected = True
            Return True
        End Function

        Public Function Disconnect() As Boolean
            connected = False
            Try
                ServicePointManager.FindServicePoint(New Uri("ftp://" & Hostname & ":" & Port & "/")).CloseConnectionGroup(group)
            Catch ex As Exception
            End Try
            Return True
        End Function

        Public Sub Dispose()
            Disconnect()
        End Sub

        ''' <summary>Uploads a local file; an existing remote file is replaced.</summary>
        Public Function PutFile(localPath As String, remotePath As String) As Boolean
            If Not File.Exists(localPath) Then
                LastErrorText = "Local file not found: " & localPath
                Return False
            End If
            Return Run(WebRequestMethods.Ftp.UploadFile, remotePath, Nothing, False, localPath)
        End Function

        ''' <summary>Downloads a remote file into a local file (replaced if present).</summary>
        Public Function GetFile(remotePath As String, localPath As String) As Boolean
            Return Run(WebRequestMethods.Ftp.DownloadFile, remotePath, Nothing, False, localPath)
        End Function

        ''' <summary>Size in bytes of a remote file; -1 when it is missing or a folder.</summary>
        Public Function GetSizeByName64(remotePath As String) As Long
            Dim result As String = Nothing
            If Run(WebRequestMethods.Ftp.GetFileSize, remotePath, result, False) Then Return CLng(result)
            ' Servers that refuse SIZE outside binary mode (FtpWebRequest sends no TYPE I before SIZE): read the file's LIST line.
            Dim sizeError = LastErrorText
            If Not connected Then Return -1
            If Not Run(WebRequestMethods.Ftp.ListDirectoryDetails, remotePath, result, False) Then
                LastErrorText = sizeError & vbCrLf & LastErrorText
                Return -1
            End If
            Dim name = Resolve(remotePath).Split("/"c).Last()
            Dim found = result.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf ParseListLine).Where(Function(e) e IsNot Nothing).ToList()
            If found.Count = 1 AndAlso Not found(0).IsDir AndAlso (found(0).Name = name OrElse found(0).Name.EndsWith("/" & name)) Then Return found(0).Size
            LastErrorText = sizeError & vbCrLf & "No file " & remotePath
            Return -1
        End Function

        Public Function CreateRemoteDir(remotePath As String) As Boolean
            Return Run(WebRequestMethods.Ftp.MakeDirectory, remotePath, Nothing, False)
        End Function

        Public Function DeleteRemoteFile(remotePath As String) As Boolean
            Return Run(WebRequestMethods.Ftp.DeleteFile, remotePath, Nothing, False)
        End Function

        ''' <summary>Renames or moves a remote file; both paths are resolved the same way.</summary>
        Public Function RenameRemoteFile(existingPath As String, newPath As String) As Boolean
            ' FtpWebRequest sends a relative RNTO below the source's folder, so the target goes absolute.
            Return Run(WebRequestMethods.Ftp.Rename, existingPath, Nothing, False, Nothing, loginDir & "/" & Resolve(newPath))
        End Function

        ''' <summary>Makes a remote folder the current one if it exists (checked by listing it); relative paths then start there.</summary>
        Public Function ChangeRemoteDir(remotePath As String) As Boolean
            If Not connected Then
                LastErrorText = "Not connected to an FTP server (Connect first)."
                Return False
            End If
            Dim target = Resolve(remotePath)
            ' The login folder exists by definition.
            If target <> "" AndAlso Not Run(WebRequestMethods.Ftp.ListDirectory, "/" & target & "/", Nothing, False) Then Return False
            currentDir = target
            LastErrorText = ""
            Return True
        End Function

        ''' <summary>The current remote folder, "/" for the login folder.</summary>
        Public Function GetCurrentRemoteDir() As String
            Return "/" & currentDir
        End Function

        ''' <summary>Lists the current remote folder (entries matching ListPattern); -1 on failure.</summary>
        Public Function GetDirCount() As Integer
            entries.Clear()
            Dim listing As String = Nothing
            If Not Run(WebRequestMethods.Ftp.ListDirectoryDetails, "/" & currentDir & If(currentDir = "", "", "/"), listing, False) Then Return -1
            Dim pattern = New Regex("^" & Regex.Escape(If(ListPattern, "*")).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase)
            For Each line In listing.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim e = ParseListLine(line)
                If e IsNot Nothing AndAlso e.Name <> "." AndAlso e.Name <> ".." AndAlso pattern.IsMatch(e.Name) Then entries.Add(e)
            Next
            Return entries.Count
        End Function

        Public Function GetFilename(index As Integer) As String
            Return entries(index).Name
        End Function

        Public Function GetIsDirectory(index As Integer) As Boolean
            Return entries(index).IsDir
        End Function

        Public Function GetSize64(index As Integer) As Long
            Return entries(index).Size
        End Function

        Public Function GetLastModifiedTime(index As Integer) As Date
            Return entries(index).Modified
        End Function

        Public Function GetPermissions(index As Integer) As String
            Return entries(index).Permissions
        End Function

        ' Unix ("drwxr-xr-x 2 u g 4096 Jan 01 12:00 name" / "... Jan 01 2023 name") and DOS/IIS ("01-15-23 10:30AM <DIR> name").
        Private Shared ReadOnly UnixLine As New Regex("^([\-dlbcps][\-rwxsStT]{9}\S*)\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3})\s+(\d{1,2})\s+(\d{1,2}:\d{2}|\d{4})\s+(.+)$")
        Private Shared ReadOnly DosLine As New Regex("^(\d{2})-(\d{2})-(\d{2,4})\s+(\d{1,2}):(\d{2})(AM|PM)?\s+(<DIR>|\d+)\s+(.+)$", RegexOptions.IgnoreCase)

        Private Shared Function ParseListLine(line As String) As Entry
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Dim m = UnixLine.Match(line)
            If m.Success Then
                Dim e As New Entry With {.Permissions = m.Groups(1).Value, .IsDir = m.Groups(1).Value.StartsWith("d"), .Size = CLng(m.Groups(2).Value), .Name = m.Groups(6).Value}
                If e.Permissions.StartsWith("l") AndAlso e.Name.Contains(" -> ") Then e.Name = e.Name.Substring(0, e.Name.IndexOf(" -> "))
                Dim month = Array.IndexOf({"jan", "feb", "mar", "apr", "may", "jun", "jul", "aug", "sep", "oct", "nov", "dec"}, m.Groups(3).Value.ToLower()) + 1
                If month = 0 Then month = 1
                Dim day = CInt(m.Groups(4).Value)
                Dim t = m.Groups(5).Value
                Try
                    If t.Contains(":") Then
                        Dim d As New Date(Date.Now.Year, month, day, CInt(t.Split(":"c)(0)), CInt(t.Split(":"c)(1)), 0)
                        ' Without a year the date lies within the last six months.
                        If d > Date.Now.AddDays(2) Then d = d.AddYears(-1)
                        e.Modified = d
                    Else
                        e.Modified = New Date(CInt(t), month, day)
                    End If
                Catch ex As ArgumentException
                End Try
                Return e
            End If
            m = DosLine.Match(line)
            If m.Success Then
                Dim e As New Entry With {.Name = m.Groups(8).Value, .IsDir = m.Groups(7).Value.ToUpper() = "<DIR>", .Permissions = ""}
                If Not e.IsDir Then e.Size = CLng(m.Groups(7).Value)
                Dim year = CInt(m.Groups(3).Value)
                If year < 100 Then year += If(year < 70, 2000, 1900)
                Dim hour = CInt(m.Groups(4).Value) Mod 12
                If m.Groups(6).Value.ToUpper() = "PM" Then hour += 12
                If m.Groups(6).Value = "" Then hour = CInt(m.Groups(4).Value)
                Try
                    e.Modified = New Date(year, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), hour, CInt(m.Groups(5).Value), 0)
                Catch ex As ArgumentException
                End Try
                Return e
            End If
            Return Nothing
        End Function

        ' The message of an exception and of those inside it.
        Private Shared Function Messages(ex As Exception) As String
            Dim text = ex.Message
            Dim inner = ex.InnerException
            While inner IsNot Nothing
                text &= " <- " & inner.Message
                inner = inner.InnerException
            End While
            Return text
        End Function

        ' Path below the login folder, without leading or trailing "/"; "." and empty parts dropped, ".." goes up.
        Private Function Resolve(remotePath As String) As String
            Dim p = If(remotePath, "").Replace("\"c, "/"c)
            Dim parts As New List(Of String)
            If Not p.StartsWith("/") AndAlso currentDir <> "" Then parts.AddRange(currentDir.Split("/"c))
            For Each s In p.Split("/"c)
                If s = "" OrElse s = "." Then Continue For
                If s = ".." Then
                    If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
                Else
                    parts.Add(s)
                End If
            Next
            Return String.Join("/", parts)
        End Function

        Private Function MakeUri(remotePath As String) As Uri
            Dim trailing = remotePath.EndsWith("/") OrElse remotePath.EndsWith("\")
            Dim rel = Resolve(remotePath)
            Dim escaped = String.Join("/", rel.Split("/"c).Select(Function(s) Uri.EscapeDataString(s)))
            Return New Uri("ftp://" & Hostname & ":" & Port & "/" & escaped & If(trailing AndAlso rel <> "", "/", ""))
        End Function

        ' One FTP command. result gets the listing, size or status text; localFile is the source (upload) or target (download).
        Private Function Run(method As String, remotePath As String, ByRef result As String, isConnect As Boolean, Optional localFile As String = Nothing, Optional renameTo As String = Nothing) As Boolean
            LastErrorText = ""
            If Not isConnect AndAlso Not connected Then
                LastErrorText = "Not connected to an FTP server (Connect first)."
                Return False
            End If
            Dim uri As Uri
            Try
                uri = MakeUri(remotePath)
            Catch ex As UriFormatException
                If isConnect Then failReason = 2
                LastErrorText = "Invalid host or path: " & Hostname & " " & remotePath & " (" & ex.Message & ")"
                Return False
            End Try
            Try
                Dim req = CType(WebRequest.Create(uri), FtpWebRequest)
                req.Method = method
                req.Credentials = New NetworkCredential(If(Username, ""), If(Password, ""))
                req.UsePassive = Passive
                req.EnableSsl = AuthTls
                If AuthTls Then
                    SyncLock tlsHosts
                        tlsHosts.Add(uri.Host)
                    End SyncLock
                End If
                req.UseBinary = True
                req.KeepAlive = True
                req.ConnectionGroupName = group
                If IdleTimeoutMs > 0 Then
                    req.Timeout = IdleTimeoutMs
                    req.ReadWriteTimeout = IdleTimeoutMs
                End If
                If renameTo IsNot Nothing Then req.RenameTo = renameTo
                If method = WebRequestMethods.Ftp.UploadFile Then
                    Using src = File.OpenRead(localFile), dst = req.GetRequestStream()
                        src.CopyTo(dst)
                    End Using
                End If
                Using resp = CType(req.GetResponse(), FtpWebResponse)
                    Select Case method
                        Case WebRequestMethods.Ftp.DownloadFile
                            Using src = resp.GetResponseStream(), dst = File.Create(localFile)
                                src.CopyTo(dst)
                            End Using
                        Case WebRequestMethods.Ftp.ListDirectoryDetails, WebRequestMethods.Ftp.ListDirectory
                            Using r As New StreamReader(resp.GetResponseStream(), Text.Encoding.UTF8)
                                result = r.ReadToEnd()
                            End Using
                        Case WebRequestMethods.Ftp.GetFileSize
                            result = resp.ContentLength.ToString()
                        Case Else
                            result = resp.StatusDescription
                    End Select
                End Using
                Return True
            Catch ex As WebException
                Dim ftpResp = TryCast(ex.Response, FtpWebResponse)
                LastErrorText = method & " " & uri.AbsolutePath & ": " & Messages(ex)
                If ftpResp IsNot Nothing AndAlso ftpResp.StatusCode <> 0 Then
                    LastErrorText &= vbCrLf & "Server: " & CInt(ftpResp.StatusCode) & " " & If(ftpResp.StatusDescription, "").Trim()
                    ftpResp.Close()
                End If
                Dim reason As Integer
                Select Case ex.Status
                    Case WebExceptionStatus.NameResolutionFailure
                        reason = 2
                    Case WebExceptionStatus.ConnectFailure
                        reason = 7
                    Case WebExceptionStatus.Timeout
                        reason = 6
                    Case WebExceptionStatus.TrustFailure, WebExceptionStatus.SecureChannelFailure
                        reason = 103
                    Case WebExceptionStatus.ProtocolError
                        ' The server answered: only a refused login ends the session.
                        reason = If(ftpResp IsNot Nothing AndAlso ftpResp.StatusCode = FtpStatusCode.NotLoggedIn, 301, 0)
                    Case Else
                        reason = 5
                End Select
                If reason <> 0 Then connected = False
                If isConnect Then failReason = If(reason = 0, 5, reason)
                Return False
            Catch ex As Exception
                LastErrorText = method & " " & remotePath & ": " & Messages(ex)
                If isConnect Then failReason = 5
                Return False
            End Try
        End Function
    End Class

End Namespace
