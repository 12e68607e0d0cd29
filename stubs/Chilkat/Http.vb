' Stand-in for the Chilkat .NET library: Http, HttpResponse and StringBuilder, handing every request on to HttpWebRequest.
Imports System.Net
Imports System.Text

Namespace Chilkat

    ''' <summary>HTTP client with Basic (sent up front) or Digest (answers the 401 challenge) authentication.</summary>
    Public Class Http
        Public Property Login As String = ""
        Public Property Password As String = ""
        Public Property BasicAuth As Boolean
        Public Property DigestAuth As Boolean
        Public Property LastMethodSuccess As Boolean
        Public Property LastErrorText As String = ""
        ''' <summary>When not empty, each request and its answer are appended to this file.</summary>
        Public Property SessionLogFilename As String = ""

        ''' <summary>No member adds custom request headers, so there are none to clear.</summary>
        Public Sub ClearHeaders()
        End Sub

        ''' <summary>GET; the body of a 2xx answer, else Nothing (LastMethodSuccess False, status in LastErrorText).</summary>
        Public Function QuickGetStr(url As String) As String
            Return QuickStr("GET", url)
        End Function

        ''' <summary>DELETE; like QuickGetStr.</summary>
        Public Function QuickDeleteStr(url As String) As String
            Return QuickStr("DELETE", url)
        End Function

        ''' <summary>Request without body; the answer whatever its status (LastMethodSuccess False only when none came).</summary>
        Public Function QuickRequest(verb As String, url As String) As HttpResponse
            Return Send(verb, url, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>POST of the JSON object's text as UTF-8 with the given content type.</summary>
        Public Function PostJson3(url As String, contentType As String, json As JsonObject) As HttpResponse
            Return Send("POST", url, Encoding.UTF8.GetBytes(json.Emit()), WithCharset(contentType, "utf-8"), Nothing)
        End Function

        ''' <summary>Sends text with any verb, encoded in charset; optionally with a Content-MD5 header and gzip-compressed.</summary>
        Public Function PText(verb As String, url As String, textData As String, charset As String, contentType As String, md5 As Boolean, gzip As Boolean) As HttpResponse
            Dim enc As Encoding
            Try
                enc = If(String.IsNullOrEmpty(charset), Encoding.UTF8, Encoding.GetEncoding(charset))
            Catch ex As ArgumentException
                LastMethodSuccess = False
                LastErrorText = "Unknown charset: " & charset
                Return New HttpResponse()
            End Try
            Dim body As Byte() = enc.GetBytes(If(textData, ""))
            Dim headers As New WebHeaderCollection()
            If gzip Then
                Using ms As New MemoryStream()
                    Using gz As New Compression.GZipStream(ms, Compression.CompressionMode.Compress)
                        gz.Write(body, 0, body.Length)
                    End Using
                    body = ms.ToArray()
                End Using
                headers("Content-Encoding") = "gzip"
            End If
            If md5 Then
                Using h = System.Security.Cryptography.MD5.Create()
                    headers("Content-MD5") = Convert.ToBase64String(h.ComputeHash(body))
                End Using
            End If
            Return Send(verb, url, body, WithCharset(contentType, charset), headers)
        End Function

        Private Shared Function WithCharset(contentType As String, charset As String) As String
            If String.IsNullOrEmpty(contentType) OrElse String.IsNullOrEmpty(charset) OrElse contentType.ToLower().Contains("charset") Then Return contentType
            Return contentType & "; charset=" & charset
        End Function

        Private Function QuickStr(verb As String, url As String) As String
            Dim resp = Send(verb, url, Nothing, Nothing, Nothing)
            If Not LastMethodSuccess Then Return Nothing
            If resp.StatusCode < 200 OrElse resp.StatusCode > 299 Then
                LastMethodSuccess = False
                LastErrorText = verb & " " & url & ": HTTP status " & resp.StatusCode & " " & resp.StatusText & vbCrLf & resp.BodyStr
                Return Nothing
            End If
            Return resp.BodyStr
        End Function

        Private Function Send(verb As String, url As String, body As Byte(), contentType As String, headers As WebHeaderCollection) As HttpResponse
            LastErrorText = ""
            LastMethodSuccess = False
            Dim result As New HttpResponse()
            Dim req As HttpWebRequest
            Try
                req = CType(WebRequest.Create(url), HttpWebRequest)
            Catch ex As Exception
                LastErrorText = "Invalid URL: " & url & vbCrLf & ex.Message
                Log(verb, url, LastErrorText)
                Return result
            End Try
            req.Method = verb
            req.ServicePoint.Expect100Continue = False
            req.UserAgent = "SynoNor"
            ' Like the library's default, the server certificate is not checked (shops and test hosts often have self-signed ones).
            req.ServerCertificateValidationCallback = Function(sender, cert, chain, errors) True
            ' Own connection group, so other code never reuses a connection accepted this way.
            req.ConnectionGroupName = "Chilkat.Http"
            If BasicAuth AndAlso Not String.IsNullOrEmpty(Login) Then
                req.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(Login & ":" & Password))
            ElseIf DigestAuth AndAlso Not String.IsNullOrEmpty(Login) Then
                Dim cache As New CredentialCache()
                cache.Add(req.RequestUri, "Digest", New NetworkCredential(Login, Password))
                req.Credentials = cache
            End If
            If headers IsNot Nothing Then req.Headers.Add(headers)
            Dim resp As HttpWebResponse = Nothing
            Try
                If body IsNot Nothing Then
                    If contentType IsNot Nothing Then req.ContentType = contentType
                    req.ContentLength = body.Length
                    Using s = req.GetRequestStream()
                        s.Write(body, 0, body.Length)
                    End Using
                End If
                Try
                    resp = CType(req.GetResponse(), HttpWebResponse)
                Catch ex As WebException When ex.Response IsNot Nothing
                    resp = CType(ex.Response, HttpWebResponse)
                End Try
                Using resp
                    result.StatusCode = CInt(resp.StatusCode)
                    result.StatusText = resp.StatusDescription
                    result.Header = resp.Headers.ToString().TrimEnd()
                    Dim raw As Byte()
                    Using ms As New MemoryStream()
                        resp.GetResponseStream().CopyTo(ms)
                        raw = ms.ToArray()
                    End Using
                    Dim enc As Encoding = Encoding.UTF8
                    Try
                        If Not String.IsNullOrEmpty(resp.CharacterSet) AndAlso resp.ContentType.ToLower().Contains("charset") Then enc = Encoding.GetEncoding(resp.CharacterSet)
                    Catch ex As ArgumentException
                    End Try
                    result.BodyStr = enc.GetString(raw)
                End Using
                LastMethodSuccess = True
                Log(verb, url, "HTTP " & result.StatusCode & " " & result.StatusText & vbCrLf & result.Header)
            Catch ex As Exception
                LastErrorText = verb & " " & url & ": " & ex.Message
                Log(verb, url, LastErrorText)
            End Try
            Return result
        End Function

        Private Sub Log(verb As String, url As String, text As String)
            If String.IsNullOrEmpty(SessionLogFilename) Then Return
            Try
                ' Only the verb, the URL, the status line and the response headers (or the error
                ' text) are written. Chilkat's session log holds the full requests and responses,
                ' bodies included, so payloads never appear in this file.
                File.AppendAllText(SessionLogFilename, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & verb & " " & url & vbCrLf & text & vbCrLf & vbCrLf)
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>An HTTP answer: status, header text and body.</summary>
    Public Class HttpResponse
        Public Property StatusCode As Integer
        Public Property Header As String = ""
        Public Property BodyStr As String = ""
        ''' <summary>
        ''' This property is Friend here, so code outside this assembly cannot read the status text.
        ''' In Chilkat, StatusText is a public property of HttpResponse.
        ''' </summary>
        Friend Property StatusText As String = ""

        ''' <summary>Replaces the builder's content with the body.</summary>
        Public Function GetBodySb(sb As StringBuilder) As Boolean
            sb.Clear()
            sb.Append(BodyStr)
            Return True
        End Function
    End Class

    ''' <summary>Mutable text buffer.</summary>
    Public Class StringBuilder
        Private ReadOnly buf As New System.Text.StringBuilder()

        ''' <summary>
        ''' This method is Friend here, so callers outside this assembly cannot append. Chilkat's
        ''' StringBuilder.Append is public and returns a Boolean.
        ''' </summary>
        Friend Sub Append(value As String)
            buf.Append(value)
        End Sub

        Public Sub Clear()
            buf.Clear()
        End Sub

        Public Overrides Function ToString() As String
            Return buf.ToString()
        End Function
    End Class

End Namespace
