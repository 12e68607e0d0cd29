''' <summary>
''' Parameters for importing one CSV file into a named DataSet table: source, separator, quote,
''' header flag, encoding and import variant.
''' </summary>
Public Enum CSVImportVariante
    VARIANTE1
    VARIANTE2
End Enum

Public Structure CSVImportDateiParams
    Dim Quelldateiname As String
    Dim TRENNER As Char
    Dim Quote As Char
    Dim Dateityp As String
    Dim HasHeader As Boolean
    Dim Zieldataset As DataSet
    Dim ZielTabellenname As String
    Dim Encodierung As System.Text.Encoding
    Dim ImportVariante As CSVImportVariante
End Structure
