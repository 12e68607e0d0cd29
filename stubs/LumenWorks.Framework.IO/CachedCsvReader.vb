' Stand-in for the LumenWorks CSV reader (LumenWorks.Framework.IO.Csv): CachedCsvReader, ParseErrorEventArgs and three enums, written from the calls in src/mdlCSVLumenworksImport.vb.
'
' What it does (as those callers need it):
' - Reads records from a TextReader: fields split at the delimiter; a field that starts with the quote
'   char is quoted and may hold delimiters and line breaks; inside quotes the escape char followed by
'   the quote char gives a quote (escape = quote: a doubled quote). Quote char Chr(0) = no quoting,
'   comment char Chr(0) = no comments. A line that starts with the comment char and empty lines are
'   skipped. Text after a closing quote up to the delimiter is kept (spaces there are dropped).
' - The 3-argument constructor uses quote """", escape """", comment "#" and no trimming.
' - Trimming (spaces, and tabs unless the tab is the delimiter) per ValueTrimmingOptions.
' - Header: with hasHeaders the first record gives the names (an empty name gets the default name);
'   without, the names are Column1, Column2, ... - the same names a DataTable gives to columns added
'   without a name (mdlCSVLumenworksImport.Einlesen_in_Ein_Dataset_mit_Zeilen), so both ways of loading
'   a headerless file give the same column names.
' - FieldCount = number of names (header) or of fields in the first record; it is known right after
'   construction. A shorter record is filled with "" (ReplaceByEmpty), Nothing/DBNull (ReplaceByNull) or
'   is a parse error (ParseError, the default). A longer record is cut when the extra fields are empty
'   (trailing delimiters), otherwise it is a parse error. A quote left open at the end of the file is a
'   parse error.
' - Parse errors follow DefaultParseErrorAction: ThrowException (default) throws an InvalidDataException,
'   AdvanceToNextLine skips the record, RaiseEvent raises ParseError with e.Action = AdvanceToNextLine
'   (the handler may set ThrowException); with no handler attached it throws.
' - Implements IDataReader, because the callers hand the reader to DataSet.Load; every value is a String.
Imports System.IO
Imports System.Text

Namespace LumenWorks.Framework.IO.Csv

    Public Enum ParseErrorAction
        [RaiseEvent]
        AdvanceToNextLine
        ThrowException
    End Enum

    Public Enum MissingFieldAction
        ParseError
        ReplaceByEmpty
        ReplaceByNull
    End Enum

    Public Enum ValueTrimmingOptions
        None
        UnquotedOnly
        QuotedOnly
        All
    End Enum

    Public Class ParseErrorEventArgs
        Inherits EventArgs
        Public Sub New(err As Exception, defaultAction As ParseErrorAction)
            [Error] = err
            Action = defaultAction
        End Sub
        Public ReadOnly Property [Error] As Exception
        Public Property Action As ParseErrorAction
    End Class

    ''' <summary>
    ''' Despite the name, no records are kept: reading is forward only, and a record is gone once
    ''' the next one is read. LumenWorks' CachedCsvReader stores the records it has read and can
    ''' move back to them.
    ''' </summary>
    Public Class CachedCsvReader
        Implements IDataReader

        Private ReadOnly rd As TextReader
        Private ReadOnly hasHeaders As Boolean
        Private ReadOnly delim, quote, escape, comment As Char
        Private ReadOnly trimming As ValueTrimmingOptions
        Private ReadOnly buf As Char()
        Private bufLen, bufPos As Integer
        Private line As Integer = 1
        Private recordLine As Integer
        Private started, closed As Boolean
        Private names As String()
        Private firstRecord, current As List(Of String)
        Private openQuote As Boolean

        Public Property DefaultParseErrorAction As ParseErrorAction = ParseErrorAction.ThrowException
        Public Property MissingFieldAction As MissingFieldAction = Csv.MissingFieldAction.ParseError
        Public Event ParseError As EventHandler(Of ParseErrorEventArgs)

        Public Sub New(reader As TextReader, hasHeaders As Boolean, delimiter As Char)
            Me.New(reader, hasHeaders, delimiter, """"c, """"c, "#"c, ValueTrimmingOptions.None, 4096)
        End Sub

        Public Sub New(reader As TextReader, hasHeaders As Boolean, delimiter As Char, quote As Char, escape As Char, comment As Char, trimmingOptions As ValueTrimmingOptions, Optional bufferSize As Integer = 4096)
            If reader Is Nothing Then Throw New ArgumentNullException(NameOf(reader))
            rd = reader
            Me.hasHeaders = hasHeaders
            delim = delimiter
            Me.quote = quote
            Me.escape = escape
            Me.comment = comment
            trimming = trimmingOptions
            buf = New Char(Math.Max(bufferSize, 16) - 1) {}
        End Sub

        ' ---- reading characters ----
        Private Function Peek() As Integer
            If bufPos >= bufLen Then
                bufLen = rd.Read(buf, 0, buf.Length)
                bufPos = 0
                If bufLen <= 0 Then bufLen = 0 : Return -1
            End If
            Return AscW(buf(bufPos))
        End Function

        Private Function NextChar() As Integer
            Dim c = Peek()
            If c >= 0 Then bufPos += 1
            Return c
        End Function

        ' Consumes CR, LF or CR LF when it comes next; True if it did.
        Private Function TakeLineEnd() As Boolean
            Dim c = Peek()
            If c = 13 Then
                NextChar()
                If Peek() = 10 Then NextChar()
            ElseIf c = 10 Then
                NextChar()
            Else
                Return False
            End If
            line += 1
            Return True
        End Function

        Private Function IsBlank(c As Integer) As Boolean
            Return c = 32 OrElse (c = 9 AndAlso delim <> vbTab)
        End Function

        Private Function TrimValue(s As String) As String
            Return If(delim = vbTab, s.Trim(" "c), s.Trim(" "c, ControlChars.Tab))
        End Function

        ' Reads one record as raw fields; Nothing at the end of the input.
        Private Function ReadRecord() As List(Of String)
            openQuote = False
            Do
                Dim c = Peek()
                If c < 0 Then Return Nothing
                If TakeLineEnd() Then Continue Do
                If comment <> ChrW(0) AndAlso c = AscW(comment) Then
                    Do While Peek() >= 0 AndAlso Not TakeLineEnd()
                        NextChar()
                    Loop
                    Continue Do
                End If
                Exit Do
            Loop
            recordLine = line
            Dim fields As New List(Of String)
            Dim sb As New StringBuilder
            Do
                sb.Clear()
                Dim quoted = False
                Do While IsBlank(Peek())
                    sb.Append(ChrW(NextChar()))
                Loop
                If quote <> ChrW(0) AndAlso Peek() = AscW(quote) Then
                    quoted = True
                    sb.Clear()
                    NextChar()
                    Do
                        Dim c = NextChar()
                        If c < 0 Then openQuote = True : Exit Do
                        If c = AscW(escape) AndAlso escape <> quote AndAlso Peek() = AscW(quote) Then
                            sb.Append(ChrW(NextChar()))
                        ElseIf c = AscW(quote) Then
                            If escape = quote AndAlso Peek() = AscW(quote) Then
                                sb.Append(ChrW(NextChar()))
                            Else
                                Exit Do
                            End If
                        Else
                            If c = 10 OrElse (c = 13 AndAlso Peek() <> 10) Then line += 1
                            sb.Append(ChrW(c))
                        End If
                    Loop
                    Do While IsBlank(Peek())
                        NextChar()
                    Loop
                End If
                Do
                    Dim c = Peek()
                    If c < 0 OrElse c = 10 OrElse c = 13 OrElse c = AscW(delim) Then Exit Do
                    sb.Append(ChrW(NextChar()))
                Loop
                Dim v = sb.ToString()
                If (quoted AndAlso (trimming = ValueTrimmingOptions.QuotedOnly OrElse trimming = ValueTrimmingOptions.All)) OrElse
                   (Not quoted AndAlso (trimming = ValueTrimmingOptions.UnquotedOnly OrElse trimming = ValueTrimmingOptions.All)) Then v = TrimValue(v)
                fields.Add(v)
                If Peek() = AscW(delim) Then
                    NextChar()
                Else
                    TakeLineEnd()
                    Exit Do
                End If
            Loop
            Return fields
        End Function

        Private Sub Start()
            If started Then Return
            started = True
            If hasHeaders Then
                Dim h = ReadRecord()
                If h Is Nothing Then h = New List(Of String)
                names = h.ToArray()
            Else
                firstRecord = ReadRecord()
                names = New String(If(firstRecord Is Nothing, 0, firstRecord.Count) - 1) {}
            End If
            For i = 0 To names.Length - 1
                If String.IsNullOrEmpty(names(i)) Then names(i) = "Column" & (i + 1).ToString()
            Next
        End Sub

        ' True: skip the record. Otherwise the error is thrown.
        Private Function OnParseError(message As String) As Boolean
            ' Errors here are InvalidDataException. LumenWorks throws MalformedCsvException, and
            ' MissingFieldCsvException for too few fields, so code that catches those types does
            ' not catch errors from this stub.
            Dim ex As New InvalidDataException(message)
            Select Case DefaultParseErrorAction
                Case ParseErrorAction.AdvanceToNextLine
                    Return True
                Case ParseErrorAction.RaiseEvent
                    If ParseErrorEvent Is Nothing Then Throw ex
                    Dim e As New ParseErrorEventArgs(ex, ParseErrorAction.AdvanceToNextLine)
                    RaiseEvent ParseError(Me, e)
                    If e.Action <> ParseErrorAction.ThrowException Then Return True
            End Select
            Throw ex
        End Function

        Public ReadOnly Property FieldCount As Integer Implements IDataRecord.FieldCount
            Get
                Start()
                Return names.Length
            End Get
        End Property

        Public Function GetFieldHeaders() As String()
            Start()
            Return CType(names.Clone(), String())
        End Function

        Public Function ReadNextRecord() As Boolean
            Start()
            If closed Then Return False
            Do
                Dim rec As List(Of String)
                If firstRecord IsNot Nothing Then
                    rec = firstRecord
                    firstRecord = Nothing
                Else
                    rec = ReadRecord()
                End If
                current = Nothing
                If rec Is Nothing Then Return False
                Dim startLine = recordLine
                Dim n = names.Length
                If openQuote Then
                    If OnParseError("Zeile " & startLine & ": Anführungszeichen wird nicht geschlossen.") Then Continue Do
                End If
                If rec.Count < n Then
                    If MissingFieldAction = Csv.MissingFieldAction.ParseError Then
                        If OnParseError("Zeile " & startLine & ": " & rec.Count & " statt " & n & " Felder.") Then Continue Do
                    End If
                    Dim fill As String = If(MissingFieldAction = Csv.MissingFieldAction.ReplaceByNull, Nothing, "")
                    Do While rec.Count < n
                        rec.Add(fill)
                    Loop
                ElseIf rec.Count > n Then
                    If rec.Skip(n).Any(Function(s) s <> "") Then
                        If OnParseError("Zeile " & startLine & ": " & rec.Count & " statt " & n & " Felder.") Then Continue Do
                    End If
                    rec.RemoveRange(n, rec.Count - n)
                End If
                current = rec
                Return True
            Loop
        End Function

        ' Field i of the current record.
        Default Public ReadOnly Property Item(i As Integer) As String
            Get
                If current Is Nothing Then Throw New InvalidOperationException("Kein aktueller Datensatz.")
                Return current(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As String
            Get
                Return Item(GetOrdinal(name))
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' ---- IDataReader, for DataSet.Load ----
        Public Sub Close() Implements IDataReader.Close
            If Not closed Then closed = True : rd.Dispose()
        End Sub
        Public ReadOnly Property IsClosed As Boolean Implements IDataReader.IsClosed
            Get
                Return closed
            End Get
        End Property
        Public ReadOnly Property Depth As Integer Implements IDataReader.Depth
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property RecordsAffected As Integer Implements IDataReader.RecordsAffected
            Get
                Return -1
            End Get
        End Property
        Public Function Read() As Boolean Implements IDataReader.Read
            Return ReadNextRecord()
        End Function
        Public Function NextResult() As Boolean Implements IDataReader.NextResult
            Return False
        End Function
        Public Function GetSchemaTable() As DataTable Implements IDataReader.GetSchemaTable
            Start()
            Dim t As New DataTable("SchemaTable")
            t.Columns.Add("ColumnName", GetType(String))
            t.Columns.Add("ColumnOrdinal", GetType(Integer))
            t.Columns.Add("ColumnSize", GetType(Integer))
            t.Columns.Add("DataType", GetType(Type))
            t.Columns.Add("AllowDBNull", GetType(Boolean))
            t.Columns.Add("IsKey", GetType(Boolean))
            t.Columns.Add("IsUnique", GetType(Boolean))
            t.Columns.Add("IsReadOnly", GetType(Boolean))
            For i = 0 To names.Length - 1
                t.Rows.Add(names(i), i, Integer.MaxValue, GetType(String), True, False, False, False)
            Next
            Return t
        End Function
        Public Function GetName(i As Integer) As String Implements IDataRecord.GetName
            Start()
            Return names(i)
        End Function
        Public Function GetOrdinal(name As String) As Integer Implements IDataRecord.GetOrdinal
            Start()
            For i = 0 To names.Length - 1
                If String.Equals(names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New ArgumentException("Spalte nicht vorhanden: " & name)
        End Function
        Public Function GetFieldType(i As Integer) As Type Implements IDataRecord.GetFieldType
            Return GetType(String)
        End Function
        Public Function GetDataTypeName(i As Integer) As String Implements IDataRecord.GetDataTypeName
            Return "String"
        End Function
        Public Function GetValue(i As Integer) As Object Implements IDataRecord.GetValue
            Dim v = Item(i)
            Return If(v Is Nothing, CObj(DBNull.Value), v)
        End Function
        Public Function GetValues(values() As Object) As Integer Implements IDataRecord.GetValues
            Dim n = Math.Min(values.Length, names.Length)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function
        Public Function IsDBNull(i As Integer) As Boolean Implements IDataRecord.IsDBNull
            Return Item(i) Is Nothing
        End Function
        Private ReadOnly Property RecordItem(i As Integer) As Object Implements IDataRecord.Item
            Get
                Return GetValue(i)
            End Get
        End Property
        Private ReadOnly Property RecordItem(name As String) As Object Implements IDataRecord.Item
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Function GetString(i As Integer) As String Implements IDataRecord.GetString
            Return Item(i)
        End Function
        Public Function GetBoolean(i As Integer) As Boolean Implements IDataRecord.GetBoolean
            Return Convert.ToBoolean(Item(i))
        End Function
        Public Function GetByte(i As Integer) As Byte Implements IDataRecord.GetByte
            Return Convert.ToByte(Item(i))
        End Function
        Public Function GetChar(i As Integer) As Char Implements IDataRecord.GetChar
            Return Convert.ToChar(Item(i))
        End Function
        Public Function GetInt16(i As Integer) As Short Implements IDataRecord.GetInt16
            Return Convert.ToInt16(Item(i))
        End Function
        Public Function GetInt32(i As Integer) As Integer Implements IDataRecord.GetInt32
            Return Convert.ToInt32(Item(i))
        End Function
        Public Function GetInt64(i As Integer) As Long Implements IDataRecord.GetInt64
            Return Convert.ToInt64(Item(i))
        End Function
        Public Function GetFloat(i As Integer) As Single Implements IDataRecord.GetFloat
            Return Convert.ToSingle(Item(i))
        End Function
        Public Function GetDouble(i As Integer) As Double Implements IDataRecord.GetDouble
            Return Convert.ToDouble(Item(i))
        End Function
        Public Function GetDecimal(i As Integer) As Decimal Implements IDataRecord.GetDecimal
            Return Convert.ToDecimal(Item(i))
        End Function
        Public Function GetDateTime(i As Integer) As Date Implements IDataRecord.GetDateTime
            Return Convert.ToDateTime(Item(i))
        End Function
        Public Function GetGuid(i As Integer) As Guid Implements IDataRecord.GetGuid
            Return New Guid(Item(i))
        End Function
        Public Function GetChars(i As Integer, fieldOffset As Long, buffer() As Char, bufferoffset As Integer, length As Integer) As Long Implements IDataRecord.GetChars
            Dim s = Item(i)
            If buffer Is Nothing Then Return s.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, s.Length - fieldOffset)))
            s.CopyTo(CInt(fieldOffset), buffer, bufferoffset, n)
            Return n
        End Function
        Public Function GetBytes(i As Integer, fieldOffset As Long, buffer() As Byte, bufferoffset As Integer, length As Integer) As Long Implements IDataRecord.GetBytes
            Throw New NotSupportedException("CSV-Felder sind Text.")
        End Function
        Public Function GetData(i As Integer) As IDataReader Implements IDataRecord.GetData
            Throw New NotSupportedException("CSV-Felder enthalten keine Unterabfragen.")
        End Function
    End Class

End Namespace
