''' <summary>
''' Dialog that downloads a changelog as text from the address given to the constructor and shows it
''' in a text box. On load it unlocks and initializes the HTTP component, then fetches the text as a
''' string and shows either the text or an error message that is also logged. The OK button closes
''' the dialog with DialogResult Yes.
''' </summary>
Public Class FrmChangelog
    Private ChangeLogDownloadPathPrivate As String

    Public Sub New(ChangeLogDownloadPath As String)
        InitializeComponent()

        ChangeLogDownloadPathPrivate = ChangeLogDownloadPath
    End Sub
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub FrmChangelog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ChangeLogContent As String

        txtChangelog.Text = ""

        '----------------------------------------------------
        'Holen der Changelog-Liste
        '----------------------------------------------------

        'ChilKat - Component Initialisierung
        ChilKatHTTP_Unlocked = False
        ChilkatHTTP_Unlock_and_initialize()

        Try
            ChangeLogContent = ChilKatHTTP.QuickGetStr(ChangeLogDownloadPathPrivate)
            ' A Nothing result counts as a failed download: it is logged as an error entry, and
            ' the address is shown in the box.
            If IsNothing(ChangeLogContent) Then
                Meldung = "Die Datei mit den aktuellen Versionänderungen kann nicht geladen werden." & vbCrLf
                Meldung = Meldung & ChangeLogDownloadPathPrivate
                Try
                    Protokoll.WriteErrorEntry("FrmChangelog: " & Meldung)
                Catch ex As Exception

                End Try

                txtChangelog.Text = Meldung
            Else
                Try
                    ' If re-encoding throws, the content becomes empty and the box stays blank.
                    ChangeLogContent = System.Text.Encoding.UTF8.GetString(System.Text.Encoding.UTF8.GetBytes(ChangeLogContent))
                Catch ex As Exception
                    ChangeLogContent = ""
                End Try

                ' CRLF is collapsed to LF first, so expanding every LF gives "a\r\nb\nc" →
                ' "a\r\nb\r\nc" with no doubled CR.
                ChangeLogContent = ChangeLogContent.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                If ChangeLogContent.ToUpper.StartsWith("HTTP:") Then 'Hier wurde vermutlich nur die Antwort des Servers zurückgegeben.
                    ' InStr is 1-based and returns 0 with no CR, keeping the whole text; "HTTP:
                    ' 404\r\nx" → CR at 10 → "\nx".
                    ChangeLogContent = Mid(ChangeLogContent, InStr(ChangeLogContent, vbCr) + 1)
                    If ChangeLogContent.StartsWith(vbLf) Then
                        ChangeLogContent = Mid(ChangeLogContent, 2)
                    End If
                End If
                txtChangelog.Text = ChangeLogContent
            End If

        Catch ex As Exception
            Meldung = "Die Datei mit den aktuellen Versionänderungen kann nicht geladen werden." & vbCrLf
            Meldung = Meldung & ChangeLogDownloadPathPrivate & vbCrLf
            Meldung = Meldung & ex.Message

            Try
                Protokoll.WriteEntry("FrmChangelog: " & Meldung, 999)
            Catch
            End Try

            txtChangelog.Text = Meldung
        End Try

        Show()
        cmdOK.Focus()
    End Sub
End Class
