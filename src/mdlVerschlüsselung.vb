Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Verschlüsselung von Texten (Lizenzdatei, Protokolleinträge), Rechnerkennung für die
''' Lizenzanforderung und Zufallsnamen.
''' </summary>
Module mdlVerschlüsselung

    ''' <summary>Name des Programms, für das Lizenz und Einstellungen gelten.</summary>
    Public CSProgrammName As String = "SYNONOR"

    Private Function AESMitSchluessel(Schluessel As String) As Aes
        Dim a As Aes = Aes.Create()
        Using sha As SHA256 = SHA256.Create()
            a.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(Schluessel))
        End Using
        Return a
    End Function

    ''' <summary>Verschlüsselt Text mit dem Schlüsseltext (AES); Ergebnis Base64.</summary>
    Public Function Text_Verschluesseln(Schluessel As String, Klartext As String) As String
        Using a As Aes = AESMitSchluessel(Schluessel)
            a.GenerateIV()
            Dim Daten() As Byte = Encoding.UTF8.GetBytes(StringNOTDBNull(Klartext, ""))
            Dim Chiffre() As Byte = a.CreateEncryptor().TransformFinalBlock(Daten, 0, Daten.Length)
            Return Convert.ToBase64String(a.IV.Concat(Chiffre).ToArray)
        End Using
    End Function

    ''' <summary>
    ''' Gegenstück zu Text_Verschluesseln. Passt der Schlüssel nicht oder ist der Text nicht
    ''' lesbar, ist das Ergebnis ""; ohne FehlerStumm wird das protokolliert.
    ''' </summary>
    Public Function Text_Entschluesseln(Schluessel As String, Chiffretext As String, Optional FehlerStumm As Boolean = False) As String
        Try
            Dim Daten() As Byte = Convert.FromBase64String(StringNOTDBNull(Chiffretext, "").Trim)
            Using a As Aes = AESMitSchluessel(Schluessel)
                a.IV = Daten.Take(16).ToArray
                Return Encoding.UTF8.GetString(a.CreateDecryptor().TransformFinalBlock(Daten, 16, Daten.Length - 16))
            End Using
        Catch ex As Exception
            If Not FehlerStumm AndAlso Not IsNothing(Protokoll) Then Protokoll.WriteErrorEntry("Text kann nicht entschlüsselt werden: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>Kennung dieses Rechners für die Lizenzanforderung (aus Rechner- und Systemdaten).</summary>
    Public Function GetHashLizenz() As String
        Dim Merkmale As String = Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.Platform.ToString & "|" & CSProgrammName
        Using sha As SHA256 = SHA256.Create()
            Dim h As String = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(Merkmale))).Replace("-", "")
            Return h.Substring(0, 4) & "-" & h.Substring(4, 4) & "-" & h.Substring(8, 4) & "-" & h.Substring(12, 4)
        End Using
    End Function

    ''' <summary>
    ''' Zufallstext der Länge Laenge aus den Zeichen Zeichenvorrat (leer: Kleinbuchstaben und
    ''' Ziffern); Ab &gt; 0 lässt die ersten Ab Zeichen des Vorrats weg.
    ''' </summary>
    Public Function RandomNumberGenerator(Laenge As Integer, Zeichenvorrat As String, Ab As Integer) As String
        If Zeichenvorrat = "" Then Zeichenvorrat = "abcdefghijklmnopqrstuvwxyz0123456789"
        If Ab > 0 AndAlso Ab < Zeichenvorrat.Length Then Zeichenvorrat = Zeichenvorrat.Substring(Ab)
        Dim Zufall(Laenge - 1) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(Zufall)
        End Using
        Return New String(Zufall.Select(Function(b) Zeichenvorrat(b Mod Zeichenvorrat.Length)).ToArray)
    End Function

End Module
