Imports System.Runtime.InteropServices

Namespace SendFileTo
    ''' <summary>
    ''' Öffnet eine Mail im Standard-Mailprogramm über Simple MAPI (MAPISendMail). Gibt es kein
    ''' MAPI (kein Windows-Mailprogramm), löst SendMailPopup eine Ausnahme aus.
    ''' </summary>
    Public Class MAPI

        ''' <summary>
        ''' Field order and types follow the native Simple MAPI message record. Because it is a
        ''' class, passing it by value to MAPISendMail hands over a pointer to its marshalled copy,
        ''' with the strings converted to ANSI.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
        Private Class MapiMessage
            Public Reserved As Integer
            Public Subject As String
            Public NoteText As String
            Public MessageType As String
            Public DateReceived As String
            Public ConversationID As String
            Public Flags As Integer
            Public Originator As IntPtr
            Public RecipCount As Integer
            Public Recips As IntPtr
            Public FileCount As Integer
            Public Files As IntPtr
        End Class

        ''' <summary>
        ''' One native recipient record. SendMailPopup writes several of these back to back into
        ''' unmanaged memory, so this field layout sets the stride between them.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
        Private Class MapiRecipDesc
            Public Reserved As Integer
            Public RecipClass As Integer
            Public Name As String
            Public Address As String
            Public EIDSize As Integer
            Public EntryID As IntPtr
        End Class

        <DllImport("MAPI32.DLL")>
        Private Shared Function MAPISendMail(Session As IntPtr, UIParam As IntPtr, Message As MapiMessage, Flags As Integer, Reserved As Integer) As Integer
        End Function

        Private Const MAPI_LOGON_UI As Integer = &H1
        Private Const MAPI_DIALOG As Integer = &H8
        Private Const MAPI_TO As Integer = 1
        ''' <summary>
        ''' Filled by AddRecipientTo in call order; every entry becomes a To recipient of the next
        ''' SendMailPopup.
        ''' </summary>
        Private ReadOnly Empfaenger As New List(Of String)

        Public Sub AddRecipientTo(Adresse As String)
            Empfaenger.Add(Adresse)
        End Sub

        ''' <summary>Zeigt die Mail im Mailprogramm zum Verschicken an.</summary>
        Public Sub SendMailPopup(Betreff As String, Text As String)
            Dim Groesse As Integer = Marshal.SizeOf(GetType(MapiRecipDesc))
            Dim Liste As IntPtr = Marshal.AllocHGlobal(Groesse * Empfaenger.Count)
            Try
                For i As Integer = 0 To Empfaenger.Count - 1
                    ' Only the display name is filled, so the mail program resolves it to an
                    ' address. Each record sits at offset i times the record size.
                    Marshal.StructureToPtr(New MapiRecipDesc With {.RecipClass = MAPI_TO, .Name = Empfaenger(i)}, IntPtr.Add(Liste, i * Groesse), False)
                Next
                Dim Nachricht As New MapiMessage With {.Subject = Betreff, .NoteText = Text, .RecipCount = Empfaenger.Count, .Recips = Liste}
                ' Passes no session and no parent window. MAPI_LOGON_UI lets the mail program ask
                ' for a logon, and MAPI_DIALOG opens the compose window instead of sending
                ' directly.
                Dim Ergebnis As Integer = MAPISendMail(IntPtr.Zero, IntPtr.Zero, Nachricht, MAPI_LOGON_UI Or MAPI_DIALOG, 0)
                ' Results 0 and 1 end without an exception; any higher code becomes an exception
                ' carrying that number.
                If Ergebnis > 1 Then Throw New InvalidOperationException("MAPISendMail: Fehler " & Ergebnis.ToString)
            Finally
                Marshal.FreeHGlobal(Liste)
            End Try
        End Sub

    End Class
End Namespace
