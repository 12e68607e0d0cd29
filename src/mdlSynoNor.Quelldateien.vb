' Provides shared helpers for supplier file import settings and shop data. One function renumbers
' a category table's left/right nested-set values by recursing over parent links, and another
' builds a category's id path with a single MySQL query. Other helpers read stored program
' parameters to build CSV import settings, fill and enable the local-file controls on a form, load
' watermark settings, and write connection settings to the log with passwords masked. A key
' handler shared by EditBox and TextBox fields opens the field magnifier with F2 or F3 and selects
' all text with Ctrl+A.
Imports System.Data.SqlClient
Imports PureComponents.EntrySet
Imports PureComponents.EntrySet.Entries
Imports PureComponents.EntrySet.Controls
Imports ListLabel19
Imports System.IO
Imports ChilkatDllNet.ChilkatPrivate
Imports ChilkatDllNet
Imports PureComponents.TreeView

Imports FirebirdSql.Data.FirebirdClient

Partial Module mdlSynoNor

    '--------------------Right-Left Tree Funktionen
    ''' <summary>Da das Aktualisieren der Right/Left Werte in ShopWare DBs sehr lange dauert viel schneller die folgende Funktion verwenden
    ''' </summary>
    ''' <param name="Tabellenname">Tabellenname durchstöbern (s_categories, s_articles_categories, s_categories_avoid_customergroups,
    ''' s_categories_parent_attributes, s_categories_attributes, s_core_translations)</param>
    ''' <param name="IDWert">Einstiegs-ID der SQL-Tabelle</param>
    ''' <param name="SQLLinks">LEFT-Wert, der für den obersten Knoten gültig ist</param>
    ''' <returns>Returniert aktuell höchsten RIGHT Wert der Tabelle</returns>
    Public Function MySQLRebuild_RightLeft_Tree_Rekursiv(ByVal Tabellenname As String, ByVal IDWert As Long, ByVal SQLLinks As Integer) As Integer
        ' Entnommen aus http://www.simple-talk.com/sql/t-sql-programming/hierarchies-on-steroidstransforming-altered-adjacency-lists-to-nested-sets-using-a-recursive-solution/
        'ID in Rekursionstiefe bestimmen
        Dim tmpSQLLinksWert As Integer = SQLLinks + 1
        ' The children's ids are read sorted by position, so sibling order in the nested set
        ' follows the position column.
        Dim ChildItems As ArrayList
        ' The child ids come back as a list read from the "ID" column. Rows whose parent equals
        ' IDWert become children, so a table with a parent cycle would make this recursion run
        ' without end.
        ChildItems = MySQLFetchArray("Select id from " & Tabellenname & " where parent=" & IDWert & " order by position;", "ID")
        Dim tmpID As Integer
        ' Each child call receives the next free left value and returns the value after its own
        ' right value. The counter therefore threads through all the siblings in order.
        For Each tmpID In ChildItems
            tmpSQLLinksWert = MySQLRebuild_RightLeft_Tree_Rekursiv(Tabellenname, tmpID, tmpSQLLinksWert)
        Next
        ' The right value is written only after all descendants are numbered. Trace a leaf called
        ' with SQLLinks=2: it gets left=2, right=3 and returns 4. A parent called with 1 over that
        ' one leaf gets left=1, right=4 and returns 5.
        MySQLExecuteSQLNonQuery("Update " & Tabellenname & " set " & Tabellenname & ".left=" & SQLLinks & "," & Tabellenname & ".right=" & tmpSQLLinksWert & " where id=" & IDWert & ";", False)
        ' The return value is right+1, which is the next free left value for the caller's
        ' following sibling.
        Return (tmpSQLLinksWert + 1)
    End Function

    ''' <summary>
    ''' Every setting is read from the program parameters under the key "LOKALDATEI" + upper-cased
    ''' table name + suffix. An empty suffix gives the file name. The suffixes TRENNER, TYP,
    ''' HASHEADER, QUOTE, VAR and CODE give the other settings. The target dataset is always
    ''' FBDataset.
    ''' </summary>
    Function GetQuelldateiCSVIWerte(ByVal Tabelle As String, Optional ByVal Zieltabellname As String = "LIEFERANT") As CSVImportDateiParams
        Dim Rueckgabewerte As New CSVImportDateiParams
        Tabelle = Tabelle.ToUpper

        ' The wait cursor is reset to the default just before the return.
        Cursor.Current = Cursors.WaitCursor

        Rueckgabewerte.Quelldateiname = FBGetProgrammParameter("LOKALDATEI" & Tabelle, FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)

        'CSV Trenner ermitteln
        Dim tmpTrenner As String = FBGetProgrammParameter("LOKALDATEI" & Tabelle & "TRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dim tmpTrennerChar As Char
        ' A separator written in the form Chr(n) is turned into the character with code n. Trace
        ' "Chr(9)": the text after "(" is "9)", the ")" is removed, Val gives 9, and Chr(9) is
        ' used. Any other text is assigned directly to the Char.
        If InStr(tmpTrenner.ToLower, "chr") > 0 Then
            tmpTrenner = Mid(tmpTrenner, InStr(tmpTrenner, "(") + 1)
            tmpTrenner = tmpTrenner.Replace(")", "")
            tmpTrennerChar = Chr(Val(tmpTrenner))
        Else
            tmpTrennerChar = tmpTrenner
        End If
        Rueckgabewerte.TRENNER = tmpTrennerChar

        Rueckgabewerte.Dateityp = FBGetProgrammParameter("LOKALDATEI" & Tabelle & "TYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle).ToUpper
        Rueckgabewerte.HasHeader = FBGetProgrammParameter("LOKALDATEI" & Tabelle & "HASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Rueckgabewerte.Quote = CStr(FBGetProgrammParameter("LOKALDATEI" & Tabelle & "QUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        ' The variant is compared after upper-casing. Only "VAR 2" selects VARIANTE2; every other
        ' value, including an empty one, falls back to VARIANTE1.
        Dim CSVVar As String = FBGetProgrammParameter("LOKALDATEI" & Tabelle & "VAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle).ToUpper
        Select Case CSVVar
            Case "VAR 1"
                Rueckgabewerte.ImportVariante = CSVImportVariante.VARIANTE1
            Case "VAR 2"
                Rueckgabewerte.ImportVariante = CSVImportVariante.VARIANTE2
            Case Else
                Rueckgabewerte.ImportVariante = CSVImportVariante.VARIANTE1
        End Select

        ' These cases match the entries the code combo offers in CSVDateicombo_setzen. Its "-----"
        ' entry and any unknown value reach Case Else and give ASCII.
        Dim Encode As String = FBGetProgrammParameter("LOKALDATEI" & Tabelle & "CODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle).ToUpper
        Select Case Encode
            Case "437"
                Rueckgabewerte.Encodierung = System.Text.Encoding.GetEncoding(437)
            Case "1250"
                Rueckgabewerte.Encodierung = System.Text.Encoding.GetEncoding(1250)
            Case "UTF8"
                Rueckgabewerte.Encodierung = System.Text.Encoding.UTF8
            Case "ASCII"
                Rueckgabewerte.Encodierung = System.Text.Encoding.ASCII
            Case Else
                Rueckgabewerte.Encodierung = System.Text.Encoding.ASCII
        End Select

        Rueckgabewerte.Zieldataset = FBDataset
        Rueckgabewerte.ZielTabellenname = Zieltabellname

        Cursor.Current = Cursors.Default

        Return Rueckgabewerte
    End Function

    ''' <summary>
    ''' Only controls whose names start with "COMBOLOKALDATEI" and end with "CODE" or "TYP" are
    ''' filled. The test ignores case because the names are upper-cased first.
    ''' </summary>
    Sub CSVDateicombo_setzen(ByVal frm As Form)
        Dim setcount As Integer = 0
        For Each ctrl As Control In AllControls(frm)


            '*******************************************************
            'Combo-Boxen mit Lokal-Dateicodes setzen 
            '*******************************************************
            If ctrl.Name.ToUpper.StartsWith("COMBOLOKALDATEI") And _
                ctrl.Name.ToUpper.EndsWith("CODE") Then
                ' The leading "-----" entry has no case of its own in GetQuelldateiCSVIWerte, so
                ' choosing it yields ASCII encoding.
                With DirectCast(ctrl, ComboBox)
                    .Items.Clear()
                    .Items.Add("-----")
                    .Items.Add("437")
                    .Items.Add("ASCII")
                    .Items.Add("UTF8")
                    .Items.Add("1250")
                    .DropDownVisibleItems = 6
                End With
                setcount += 1
            End If

            '*******************************************************
            'Combo-Boxen mit Lokal-Dateitypen setzen 
            '*******************************************************
            If ctrl.Name.ToUpper.StartsWith("COMBOLOKALDATEI") And _
                ctrl.Name.ToUpper.EndsWith("TYP") Then
                With DirectCast(ctrl, ComboBox)
                    .Items.Clear()
                    .Items.Add("csv")
                    .Items.Add("dbf")
                    .Items.Add("txt")
                    .Items.Add("xls")
                    .Items.Add("xlsx")
                    .Items.Add("mdb")
                    .DropDownVisibleItems = 7
                End With
                setcount += 1
            End If
            ' Matches of both kinds add to the same counter. The sub returns at the second match
            ' of either kind, so any further matching combos on the form are left unchanged.
            If setcount = 2 Then Return
        Next
    End Sub


    ''' <summary>
    ''' The first combo named "combolokaldatei…typ" supplies the file type. If no such combo exists,
    ''' "CSV" is used.
    ''' </summary>
    Sub Dateitypfelder_aktivieren(ByVal frm As Form)
        Dim tmpDateityp As String = "CSV"
        Dim CtrlCounter As Integer = 0
        For Each ctrl As Control In AllControls(frm)
            If ctrl.Name.ToLower.StartsWith("combolokaldatei") And ctrl.Name.ToLower.EndsWith("typ") Then
                tmpDateityp = DirectCast(ctrl, ComboBox).Text
                Exit For
            End If
        Next

        Dim teilstart As Boolean
        Dim trenner As Boolean
        Dim hasheader As Boolean
        Dim encode As Boolean
        Dim var As Boolean
        ' A type outside these cases, such as empty text, leaves all five flags at their Boolean
        ' default of False. Every related control is then disabled.
        Select Case tmpDateityp.ToUpper
            Case "DBF", "MDB"
                teilstart = False
                trenner = False
                hasheader = False
                encode = False
                var = False
            Case "CSV", "TXT"
                teilstart = True
                trenner = True
                hasheader = True
                encode = True
                var = True
            Case "XLS", "XLSX"
                teilstart = True
                trenner = False
                hasheader = False
                encode = False
                var = False
        End Select

        For Each ctrl As Control In AllControls(frm)
            ' Each control is paired with one of the flags set above. For example, the header
            ' checkbox takes teilstart and the code combo takes hasheader, so for XLS the checkbox
            ' stays enabled while the code combo is disabled.
            If ctrl.Name.ToLower.StartsWith("txtlokaldatei") And ctrl.Name.ToLower.EndsWith("trenner") Then
                DirectCast(ctrl, EditBox).Enabled = trenner
                CtrlCounter += 1
            End If
            If ctrl.Name.ToLower.StartsWith("chklokaldatei") And ctrl.Name.ToLower.EndsWith("hasheader") Then
                DirectCast(ctrl, CheckBox).Enabled = teilstart
                CtrlCounter += 1
            End If
            If ctrl.Name.ToLower.StartsWith("txtlokaldatei") And ctrl.Name.ToLower.EndsWith("quote") Then
                DirectCast(ctrl, EditBox).Enabled = encode
                CtrlCounter += 1
            End If
            If ctrl.Name.ToLower.StartsWith("combolokaldatei") And ctrl.Name.ToLower.EndsWith("code") Then
                DirectCast(ctrl, ComboBox).Enabled = hasheader
                CtrlCounter += 1
            End If
            If ctrl.Name.ToLower.StartsWith("combolokaldatei") And ctrl.Name.ToLower.EndsWith("var") Then
                DirectCast(ctrl, ComboBox).Enabled = var
                CtrlCounter += 1
            End If
            ' The scan stops after five matches, which assumes one control of each kind. A sixth
            ' matching control would not be changed.
            If CtrlCounter = 5 Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' This fills the shared Wasserzeichen object from the stored watermark parameters and should
    ''' run before that object is used. A new EditBox serves as a holder for the watermark text,
    ''' font and colour.
    ''' </summary>
    Public Sub Wasserzeichen_Initialisieren()

        Wasserzeichen.WATERMARK_TEXT = New EditBox
        Wasserzeichen.GRAPHIC_AUTOTRANSPARENCY = False

        Wasserzeichen.GRAPHIC_CONVERT2GREY = FBGetProgrammParameter("WATERMARK_GRAPHIC_CONVERT2GREY", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Wasserzeichen.GRAPHIC_POSITION = FBGetProgrammParameter("WATERMARK_GRAPHIC_POSITION", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Wasserzeichen.GRAPHIC_SCALE = FBGetProgrammParameter("WATERMARK_GRAPHIC_SCALE", FBProgramParameterType.DOUBLE, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Wasserzeichen.GRAPHIC_TRANSPARENCY = StringNOTDBNull(FBGetProgrammParameter("WATERMARK_GRAPHIC_TRANSPARENCY", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' Colours are stored as integer ARGB values, so IntegerNotDBNull converts the parameter
        ' before Color.FromArgb rebuilds the colour.
        Wasserzeichen.GRAPHIC_TRANSPARENCY_COLOR = System.Drawing.Color.FromArgb(IntegerNotDBNull(FBGetProgrammParameter("WATERMARK_GRAPHIC_TRANSPARENCY_COLOR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))

        Dim TextWasserzeichen As String = StringNOTDBNull(FBGetProgrammParameter("WATERMARK_TEXT", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Wasserzeichen.WATERMARK_TEXT.Text = TextWasserzeichen
        Wasserzeichen.WATERMARK_TEXT.Font = String2Font(StringNOTDBNull(FBGetProgrammParameter("WATERMARK_TEXT_FONT", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Wasserzeichen.WATERMARK_TEXT.ForeColor = System.Drawing.Color.FromArgb(IntegerNotDBNull(FBGetProgrammParameter("WATERMARK_TEXT_FONTCOLOR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Wasserzeichen.USE_GRAPHIC = BooleanNotDBnull(FBGetProgrammParameter("WATERMARK_USE_GRAPHIC", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Wasserzeichen.TEXT_POSITION = StringNOTDBNull(FBGetProgrammParameter("WATERMARK_TEXT_POSITION", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Wasserzeichen.TEXT_TRANSPARENCY = StringNOTDBNull(FBGetProgrammParameter("WATERMARK_TEXT_TRANSPARENCY", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Wasserzeichen.USE_TEXT = BooleanNotDBnull(FBGetProgrammParameter("WATERMARK_USE_TEXT", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim strLogoBild As String = StringNOTDBNull(FBGetProgrammParameter("WATERMARK_GRAPHIC_LOGO", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' LOGOBILD is cleared first, so a failed load below leaves no image from an earlier call.
        Wasserzeichen.LOGOBILD = Nothing

        Try
            'Zuerst Logobild laden
            Using fs As IO.FileStream = IO.File.Open(strLogoBild, IO.FileMode.Open)
                ' The image is copied into a new Bitmap while the stream is still open. An Image
                ' read from a stream needs that stream for its whole lifetime, and the copy stays
                ' valid after both Using blocks close the file.
                Using imageObj As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                    Wasserzeichen.LOGOBILD = New System.Drawing.Bitmap(imageObj)
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, such as an empty path, a missing file or unreadable image data, leaves
            ' the watermark without a logo instead of raising an error.
            Wasserzeichen.LOGOBILD = Nothing
        End Try
    End Sub

    Function GetFullPathSCATEGORIES_SQL(ByVal Kategorienummer As Long) As String
        Dim tmp As String = MySQLGetStringVALUE("SELECT " & _
                                " GROUP_CONCAT(replace(format(id,'0'),',','')  SEPARATOR '/') AS id_path" & _
                                " FROM " & _
                                " (SELECT " & _
                                " @id AS id," & _
                                " @id := IF(@id <> 1,(SELECT parent FROM s_categories WHERE id = @id), 1) AS parent" & _
                                " FROM s_categories ," & _
                                " (SELECT @id := " & Kategorienummer.ToString & ") AS vars WHERE " & _
                                " @id <>1) as dat" _
                                 )
        Return tmp
    End Function

    ''' <summary>
    ''' This builds the module's Meldung text from the stored FTP, MySQL and shop parameters and
    ''' writes it at debug level. Password values appear as "********" when set and as empty text
    ''' when unset, so the log shows whether a password exists without its value.
    ''' </summary>
    Public Sub WriteZugangsdaten2Protokoll()
        Meldung = "FTPHOSTNAME:" & StringNOTDBNull(FBGetProgrammParameter("FTPHOSTNAME", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "FTPUSERID:" & StringNOTDBNull(FBGetProgrammParameter("FTPUSERID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "FTPPASSWORD:" & If(StringNOTDBNull(FBGetProgrammParameter("FTPPASSWORD", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") = "", "", "********") & vbCrLf
        Meldung &= "FTPROOTFOLDER:" & StringNOTDBNull(FBGetProgrammParameter("FTPROOTFOLDER", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "FTPCRYPTOFOLDER:" & StringNOTDBNull(FBGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "MYSQLDATABASE:" & StringNOTDBNull(FBGetProgrammParameter("MYSQLDATABASE", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "MYSQLSERVERIP:" & StringNOTDBNull(FBGetProgrammParameter("MYSQLSERVERIP", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "MYSQLUSERID:" & StringNOTDBNull(FBGetProgrammParameter("MYSQLUSERID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "MYSQLPASSWORD:" & If(StringNOTDBNull(FBGetProgrammParameter("MYSQLPASSWORD", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") = "", "", "********") & vbCrLf
        Meldung &= "MYSQLPORT:" & StringNOTDBNull(FBGetProgrammParameter("MYSQLPORT", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Meldung &= "SHOPADRESSE:" & StringNOTDBNull(FBGetProgrammParameter("SHOPADRESSE", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "") & vbCrLf
        Protokoll.WriteEntry(Meldung, er.Debug)
    End Sub


    ''' <summary>
    ''' Text Error Deklarierung von Feldern an Hand von F2 Taste bzw. mit der F3 Taste in der Feldlupe darstellen
    ''' </summary>
    ''' <param name="sender">Senderobjekt</param>
    ''' <param name="e">Event Argumente</param>
    Public Sub Pure_FeldKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Öffnet die Feldlupe und übergibt die Werte
        If e.KeyCode = Keys.F2 Then
            ' The sender type is recognised by its full type-name string. Any sender that is not
            ' an EditBox is cast as a standard TextBox.
            If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                FrmFeldlupe.txtFeld.Text = DirectCast(sender, EditBox).Text
            Else
                FrmFeldlupe.txtFeld.Text = DirectCast(sender, System.Windows.Forms.TextBox).Text
            End If
            FrmFeldlupe.Text = "Feldzuweisung: Feldlupe (Dieses Fenster öffnet sich durch Drücken der F2 Taste)"
            ' The edited text is copied back only when the dialog ends with OK. Cancelling leaves
            ' the field unchanged.
            If FrmFeldlupe.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                    DirectCast(sender, EditBox).Text = FrmFeldlupe.txtFeld.Text
                Else
                    DirectCast(sender, System.Windows.Forms.TextBox).Text = FrmFeldlupe.txtFeld.Text
                End If
            End If
            ' The magnifier form is disposed after each use, in either branch, so every key press
            ' works with a fresh form.
            FrmFeldlupe.Dispose()
        End If

        ' Zeigt Vorschau der Einstellung an
        If e.KeyCode = Keys.F3 Then
            Dim blnVorschau As Boolean = False
            Dim ctrName As String
            If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                ctrName = DirectCast(sender, EditBox).Name
            Else
                ctrName = DirectCast(sender, System.Windows.Forms.TextBox).Name
            End If
            ' F3 applies only to the field named TXTFELDZUWEISUNG. It shows the text of the
            ' LBLVORSCHAU label found on Einstform, and only when that label is visible.
            If ctrName.ToUpper = "TXTFELDZUWEISUNG" Then
                For Each ctr As Control In AllControls(Einstform)
                    If ctr.Name.ToUpper = "LBLVORSCHAU" Then
                        If ctr.Visible Then
                            FrmFeldlupe.txtFeld.Text = ctr.Text
                            blnVorschau = True
                        Else
                            blnVorschau = False
                        End If
                        Exit For
                    End If
                Next

                If blnVorschau Then
                    FrmFeldlupe.Text = "Vorschau: Feldlupe (Dieses Fenster öffnet sich durch Drücken der F3 Taste)"
                    FrmFeldlupe.ShowDialog()
                    FrmFeldlupe.Dispose()
                End If
            End If
        End If

        ' Ctrl+A selects the whole text. For a TextBox, any error while setting the selection is
        ' ignored.
        If e.Control And e.KeyCode = Keys.A Then
            If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                DirectCast(sender, EditBox).SelectAll()
            Else
                Try
                    DirectCast(sender, System.Windows.Forms.TextBox).SelectionStart = 0
                    DirectCast(sender, System.Windows.Forms.TextBox).SelectionLength = DirectCast(sender, System.Windows.Forms.TextBox).Text.Length
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

End Module
