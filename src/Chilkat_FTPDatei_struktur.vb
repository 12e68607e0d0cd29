' One entry of a remote FTP listing: full name split into folder and file name, length,
' permissions, folder flag and last write time.
Imports System.Web
Public Structure Chilkat_FTPDatei_struktur
    Dim FullFileName As String
    Dim Pathname As String
    Dim Filename As String
    Dim FileLength As Long
    Dim Permissions As String
    Dim IsDirectory As Boolean
    Dim LastWriteTime As Date
End Structure
