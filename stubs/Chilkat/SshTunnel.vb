' Stand-in for the Chilkat .NET library: SshTunnel, local port forwarding through an SSH server, handed on to SSH.NET.
Imports System.Net.Sockets
Imports Renci.SshNet

Namespace Chilkat

    ''' <summary>
    ''' Connect (checks the server is reachable), AuthenticatePw (opens the SSH session), then
    ''' BeginAccepting(port) forwards ListenBindIpAddress:port to DestHostname:DestPort as the SSH server sees it.
    ''' </summary>
    Public Class SshTunnel
        Public Property DestHostname As String = "127.0.0.1"
        Public Property DestPort As Integer = 3306
        Public Property ListenBindIpAddress As String = "127.0.0.1"
        Private Const ConnectTimeoutMs As Integer = 30000
        Public Property LastErrorText As String = ""

        Private host As String
        Private port As Integer
        Private client As SshClient
        Private forward As ForwardedPortLocal

        ''' <summary>True while the SSH session is up and the local port is forwarded.</summary>
        Public ReadOnly Property IsAccepting As Boolean
            Get
                Return client IsNot Nothing AndAlso client.IsConnected AndAlso forward IsNot Nothing AndAlso forward.IsStarted
            End Get
        End Property

        ''' <summary>Remembers the SSH server after checking that it accepts TCP connections.</summary>
        Public Function Connect(hostname As String, sshPort As Integer) As Boolean
            LastErrorText = ""
            CloseTunnel()
            Try
                ' This is only a TCP probe, which is closed again at once. Chilkat's Connect
                ' already sets up the SSH connection, so here SSH protocol errors surface only in
                ' AuthenticatePw.
                Using probe As New TcpClient()
                    If Not probe.ConnectAsync(hostname, sshPort).Wait(ConnectTimeoutMs) Then
                        LastErrorText = "SSH server " & hostname & ":" & sshPort & " did not answer within " & ConnectTimeoutMs & " ms."
                        Return False
                    End If
                End Using
            Catch ex As Exception
                LastErrorText = "SSH server " & hostname & ":" & sshPort & " not reachable: " & If(ex.InnerException, ex).Message
                Return False
            End Try
            host = hostname
            port = sshPort
            Return True
        End Function

        ''' <summary>Opens the SSH session with user and password (password or keyboard-interactive).</summary>
        Public Function AuthenticatePw(login As String, password As String) As Boolean
            LastErrorText = ""
            If host Is Nothing Then
                LastErrorText = "Connect first."
                Return False
            End If
            Dim kbd As New KeyboardInteractiveAuthenticationMethod(login)
            AddHandler kbd.AuthenticationPrompt, Sub(s, e)
                                                     For Each p In e.Prompts
                                                         p.Response = password
                                                     Next
                                                 End Sub
            Dim info As New ConnectionInfo(host, port, login, New PasswordAuthenticationMethod(login, password), kbd)
            info.Timeout = TimeSpan.FromMilliseconds(ConnectTimeoutMs)
            Try
                client = New SshClient(info)
                client.KeepAliveInterval = TimeSpan.FromSeconds(30)
                client.Connect()
                Return True
            Catch ex As Exception
                LastErrorText = "SSH login as " & login & " at " & host & ":" & port & " failed: " & ex.Message
                CloseTunnel()
                Return False
            End Try
        End Function

        ''' <summary>Starts forwarding ListenBindIpAddress:listenPort to DestHostname:DestPort.</summary>
        Public Function BeginAccepting(listenPort As Integer) As Boolean
            LastErrorText = ""
            If client Is Nothing OrElse Not client.IsConnected Then
                LastErrorText = "No SSH session (AuthenticatePw first)."
                Return False
            End If
            StopAccepting()
            Try
                forward = New ForwardedPortLocal(ListenBindIpAddress, CUInt(listenPort), DestHostname, CUInt(DestPort))
                AddHandler forward.Exception, Sub(s, e) LastErrorText = "Tunnel to " & DestHostname & ":" & DestPort & ": " & e.Exception.Message
                client.AddForwardedPort(forward)
                forward.Start()
                Return True
            Catch ex As Exception
                LastErrorText = "Cannot listen on " & ListenBindIpAddress & ":" & listenPort & ": " & ex.Message
                StopAccepting()
                Return False
            End Try
        End Function

        Private Sub StopAccepting()
            If forward Is Nothing Then Return
            Try
                If forward.IsStarted Then forward.Stop()
                If client IsNot Nothing Then client.RemoveForwardedPort(forward)
                forward.Dispose()
            Catch ex As Exception
            End Try
            forward = Nothing
        End Sub

        ''' <summary>Stops forwarding and ends the SSH session.</summary>
        Public Sub CloseTunnel()
            StopAccepting()
            If client Is Nothing Then Return
            Try
                If client.IsConnected Then client.Disconnect()
                client.Dispose()
            Catch ex As Exception
            End Try
            client = Nothing
        End Sub
    End Class

End Namespace
