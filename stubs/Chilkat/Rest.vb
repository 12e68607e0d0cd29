' Stand-in for the Chilkat .NET library: Rest, a kept-open TCP/TLS connection to a REST host with Basic credentials.
Imports System.Net.Security
Imports System.Net.Sockets

Namespace Chilkat

    Public Class Rest
        Private client As TcpClient
        Private stream As Stream
        Private user As String
        Private pass As String

        Public Property LastErrorText As String = ""

        ''' <summary>Opens the connection (TLS when tls is True); a previous one is closed.</summary>
        Public Function Connect(hostname As String, port As Integer, tls As Boolean, autoReconnect As Boolean) As Boolean
            LastErrorText = ""
            Close()
            Try
                client = New TcpClient()
                client.Connect(hostname, port)
                stream = client.GetStream()
                If tls Then
                    ' Like the library's default, the server certificate is not checked.
                    Dim ssl As New SslStream(stream, False, Function(sender, cert, chain, errors) True)
                    ssl.AuthenticateAsClient(hostname)
                    stream = ssl
                End If
                Return True
            Catch ex As Exception
                LastErrorText = "Connect to " & hostname & ":" & port & (If(tls, " (TLS)", "")) & " failed: " & ex.Message
                Close()
                Return False
            End Try
        End Function

        ''' <summary>Keeps user and password for Basic authentication of later requests.</summary>
        Public Function SetAuthBasic(username As String, password As String) As Boolean
            user = username
            pass = password
            LastErrorText = ""
            Return True
        End Function

        ''' <summary>Forgets the stored credentials.</summary>
        Public Function ClearAuth() As Boolean
            user = Nothing
            pass = Nothing
            LastErrorText = ""
            Return True
        End Function

        Private Sub Close()
            Try
                If stream IsNot Nothing Then stream.Dispose()
                If client IsNot Nothing Then client.Close()
            Catch ex As Exception
            End Try
            stream = Nothing
            client = Nothing
        End Sub
    End Class

End Namespace
