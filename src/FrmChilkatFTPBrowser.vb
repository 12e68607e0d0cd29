''' <summary>Zeigt die Ordner und Dateien des FTP-Servers mit den übergebenen Zugangsdaten.</summary>
Public Class FrmChilkatFTPBrowser

End Class
