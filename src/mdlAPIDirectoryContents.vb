' Settings for the SSH tunnel that ChilkatSSHTunnel_Verbindung_Aufbauen opens, where zero ports
' fall back to 22 and 3306, and login data for a shop's HTTP API.
Imports System.Web

Friend Structure Chilkat_SSHTunnel_Struktur
    Dim SSHTunnelUsername As String
    Dim SSHTunnelPassword As String
    Dim SSHTunnelHost As String
    Dim SSHTunnelListenIP As String
    Dim SSHTunnelRemotePort As Integer
    Dim SSHTunnelPort As Integer
    Dim SSHTunnelLocalPort As Integer
End Structure

Friend Structure Chilkat_HTTPDaten_Struktur
    Dim Shopadresse As String
    Dim APIUser As String
    Dim APIPassword As String
    Dim UseDigestAuth As Boolean
    Dim UseBasicAuth As Boolean
End Structure
