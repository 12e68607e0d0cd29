' Stand-in for the Chilkat .NET library: JsonObject and JsonArray, handing parsing and writing on to Newtonsoft.Json.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace Chilkat

    ''' <summary>A JSON object whose members are reached by dotted paths such as "data.version".</summary>
    Public Class JsonObject
        Private root As New JObject()

        Public Property LastErrorText As String = ""
        ''' <summary>True (default): Emit writes one line; False: indented.</summary>
        Public Property EmitCompact As Boolean = True

        ''' <summary>Parses text whose top level is an object; False (content unchanged) otherwise.</summary>
        Public Function Load(json As String) As Boolean
            LastErrorText = ""
            If String.IsNullOrEmpty(json) Then
                LastErrorText = "Load: no JSON text."
                Return False
            End If
            Try
                Using reader As New JsonTextReader(New StringReader(json))
                    reader.DateParseHandling = DateParseHandling.None
                    Dim parsed = JToken.ReadFrom(reader)
                    If reader.Read() Then Throw New JsonReaderException("Text after the end of the JSON object.")
                    If parsed.Type <> JTokenType.Object Then
                        LastErrorText = "Load: the JSON text is not an object: " & Left(json, 200)
                        Return False
                    End If
                    root = CType(parsed, JObject)
                End Using
                Return True
            Catch ex As JsonException
                LastErrorText = "Load: invalid JSON: " & ex.Message & vbCrLf & Left(json, 200)
                Return False
            End Try
        End Function

        Public Function LoadSb(sb As StringBuilder) As Boolean
            Return Load(sb.ToString())
        End Function

        Public Sub Clear()
            root = New JObject()
        End Sub

        Public Function Emit() As String
            Return root.ToString(If(EmitCompact, Formatting.None, Formatting.Indented))
        End Function

        ''' <summary>The value as text (objects/arrays as JSON); Nothing when the path is missing.</summary>
        Public Function StringOf(path As String) As String
            Dim t = Find(path)
            If t Is Nothing Then Return Nothing
            Select Case t.Type
                Case JTokenType.Object, JTokenType.Array
                    Return t.ToString(Formatting.None)
                Case JTokenType.Null
                    Return "null"
                Case JTokenType.Boolean
                    Return If(t.Value(Of Boolean)(), "true", "false")
                Case Else
                    Return Convert.ToString(CType(t, JValue).Value, Globalization.CultureInfo.InvariantCulture)
            End Select
        End Function

        ''' <summary>The value as Integer (numbers and numeric strings); 0 when missing or not a number.</summary>
        Public Function IntOf(path As String) As Integer
            Dim t = Find(path)
            If t Is Nothing Then Return 0
            Select Case t.Type
                Case JTokenType.Integer, JTokenType.Float
                    Return Convert.ToInt32(CType(t, JValue).Value, Globalization.CultureInfo.InvariantCulture)
                Case JTokenType.Boolean
                    Return If(t.Value(Of Boolean)(), 1, 0)
                Case JTokenType.String
                    Dim n As Integer
                    If Integer.TryParse(t.Value(Of String)(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then Return n
            End Select
            LastErrorText = "IntOf: not an integer at " & path
            Return 0
        End Function

        ''' <summary>True for JSON true, the string "true" or a non-zero number; False otherwise or when missing.</summary>
        Public Function BoolOf(path As String) As Boolean
            Dim t = Find(path)
            If t Is Nothing Then Return False
            Select Case t.Type
                Case JTokenType.Boolean
                    Return t.Value(Of Boolean)()
                Case JTokenType.String
                    Return String.Equals(t.Value(Of String)(), "true", StringComparison.OrdinalIgnoreCase)
                Case JTokenType.Integer, JTokenType.Float
                    Return Convert.ToDouble(CType(t, JValue).Value, Globalization.CultureInfo.InvariantCulture) <> 0
            End Select
            Return False
        End Function

        ''' <summary>Sets a string member, creating the objects along the path.</summary>
        Public Function UpdateString(path As String, value As String) As Boolean
            Return Update(path, New JValue(If(value, "")))
        End Function

        Public Function UpdateInt(path As String, value As Integer) As Boolean
            Return Update(path, New JValue(value))
        End Function

        ''' <summary>
        ''' Only object members are followed, and each dot-separated part is taken as a literal
        ''' name. So a path with an array index such as "items[0].id" finds nothing here, and the
        ''' getters treat it as missing. Chilkat reads "[0]" in a path as an array element.
        ''' </summary>
        Private Function Find(path As String) As JToken
            Dim t As JToken = root
            For Each part In If(path, "").Split("."c)
                Dim o = TryCast(t, JObject)
                t = If(o Is Nothing, Nothing, o(part))
                If t Is Nothing Then
                    LastErrorText = "Path not found: " & path
                    Return Nothing
                End If
            Next
            Return t
        End Function

        ''' <summary>
        ''' Each part before the last must already be an object or is created as one. A "[i]" in a
        ''' part stays part of the member name, whereas Chilkat would address or create an array
        ''' element.
        ''' </summary>
        Private Function Update(path As String, value As JValue) As Boolean
            Dim parts = If(path, "").Split("."c)
            Dim o As JObject = root
            For i = 0 To parts.Length - 2
                Dim nxt = TryCast(o(parts(i)), JObject)
                If nxt Is Nothing Then
                    If o(parts(i)) IsNot Nothing Then
                        LastErrorText = "Update: " & parts(i) & " is not an object in " & path
                        Return False
                    End If
                    nxt = New JObject()
                    o(parts(i)) = nxt
                End If
                o = nxt
            Next
            o(parts(parts.Length - 1)) = value
            Return True
        End Function
    End Class

    ''' <summary>A JSON array; the program only declares fields of this type.</summary>
    Public Class JsonArray
    End Class

End Namespace
