' Type tags for JSON values, plus small structures that pair a key with a tagged value, or a field
' name with a Chilkat JSON object or array.
Imports Chilkat
Imports System.Web

Public Enum JsonFeldTypEnum
    [STRING]
    NUMBER
    INT
    BOOL
    ARRAY
End Enum


    Friend Structure JsonWerteStrukt
        Dim JsonFeldTyp As JsonFeldTypEnum
        Dim JSonKey As String
        Dim JSonValue As Object
    End Structure

    Friend Structure ChilkatJSonObjectFeldNameInhaltStrukt
        Dim JsonFeldname As String
        Dim JSonobjekt As Chilkat.JsonObject
    End Structure

    Friend Structure ChilkatJSonArrayFeldNameInhaltStrukt
        Dim JsonFeldname As String
        Dim JSonArray As Chilkat.JsonArray
    End Structure
