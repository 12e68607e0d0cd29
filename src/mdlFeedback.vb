''' <summary>
''' Keeps one shared FeedbackReceiver holding SMTP sender, receiver, server, port, SSL flag and
''' login.
''' </summary>
Module mdlFeedback
    Structure FeedbackStruct
        Dim SMTPAbsender As String
        Dim SMTPPort As Integer
        Dim SMTPEmpfaenger As String
        Dim SMTPAuthPassword As String
        Dim SMTPAuthUser As String
        Dim SMTPServer As String
        Dim SMTPEnableSSL As Boolean
    End Structure
    Public FeedbackReceiver As FeedbackStruct
End Module
