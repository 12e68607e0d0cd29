''' <summary>Firebird-Gegenstück zu FrmEinstReorgMySql: Tabellen, Inhalte und freie SQL-Befehle.</summary>
Public Class FrmEinstReorgFBSql

End Class
