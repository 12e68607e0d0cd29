' One FTP access setup: credentials, folder URI and root folder, passive mode, host, port, SSL
' kind, timeout and an SSH flag.
Imports System.Web
Friend Structure Chilkat_FTPZugang_Struktur
    Dim FTP_Benutzername As String
    Dim FTP_Kennwort As String
    Dim FTP_Ordneradresse As Uri
    Dim FTP_Rootfolder As String
    Dim FTP_UsePassive As Boolean
    Dim FTP_Hostname As String
    Dim FTP_Port As Integer
    Dim FTP_SSLArt As String
    Dim FTP_TimeOut As Integer
    Dim FTP_SSH As Boolean
End Structure
