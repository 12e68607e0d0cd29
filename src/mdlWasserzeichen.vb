' Puts a text watermark, a logo watermark or both onto a copy of a bitmap, with every setting read
' from the shared Wasserzeichen structure rather than from parameters. Callers fill in
' Wasserzeichen first and then call WasserzeichenEinbinden, which picks the text path, the logo
' path or the combined path from USE_TEXT and USE_GRAPHIC. Logos are placed on a 3x3 grid chosen
' by "1" to "9", faded through a ColorMatrix and optionally turned grey. Text is shrunk point by
' point until it fits the image width and is drawn with a semi-transparent brush. The combined
' path overwrites Originalbild with the text result, so the settings are not left as they were.
Imports PureComponents
Imports PureComponents.EntrySet
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Drawing.Imaging

''' <summary>
''' Holds its state in the public module field Wasserzeichen, so every function here works on one
''' shared set of settings and images, and concurrent callers would see each other's values.
''' </summary>
Module mdlWasserzeichen
    'https://www.vbforums.com/showthread.php?584448-Add-watermark-to-image-using-VB-Net
    Structure Wasserzeichen_Felder


        ''' <summary>
        ''' Source image. Each watermark function clones it, except WasserzeichenEinbinden when no
        ''' watermark is wanted, and PictureBitmapTextWatermark replaces it.
        ''' </summary>
        Public Originalbild As Bitmap
        ''' <summary>
        ''' Logo to overlay. AddWatermarkLogoandReturnImage calls MakeTransparent on this bitmap
        ''' directly, so it changes in place; PictureBitmapWatermark only changes a scaled copy.
        ''' </summary>
        Public LOGOBILD As Bitmap
        ''' <summary>
        ''' When True, the colour of the logo pixel at (1,1) becomes transparent instead of
        ''' GRAPHIC_TRANSPARENCY_COLOR, so the logo must be at least 2x2 pixels.
        ''' </summary>
        Public GRAPHIC_AUTOTRANSPARENCY As Boolean
        Public GRAPHIC_CONVERT2GREY As Boolean
        ''' <summary>
        ''' Grid cell "1" to "9", row by row from top left; any other value leaves the logo at
        ''' (0,0).
        ''' </summary>
        Public GRAPHIC_POSITION As String
        ''' <summary>
        ''' Percentage of the source image's width and height that bounds the scaled logo in
        ''' WatermarkScaleImage.
        ''' </summary>
        Public GRAPHIC_SCALE As Integer
        ''' <summary>
        ''' One of "100%", "75%", "50%", "25%" or "10%", mapped to an alpha factor; any other string
        ''' falls back to 0.4.
        ''' </summary>
        Public GRAPHIC_TRANSPARENCY As String
        Public GRAPHIC_TRANSPARENCY_COLOR As Color
        Public USE_GRAPHIC As Boolean
        ''' <summary>
        ''' Only its Text, Font and ForeColor are read, to supply the string, the starting font and
        ''' the base colour of the text.
        ''' </summary>
        Public WATERMARK_TEXT As EntrySet.Controls.EditBox
        ''' <summary>
        ''' Same "1" to "9" grid as GRAPHIC_POSITION, but with text margins; any other value draws
        ''' at (0,0).
        ''' </summary>
        Public TEXT_POSITION As String
        ''' <summary>
        ''' Mapped to a brush alpha of 255, 191, 127, 64 or 25; any other string gives 127.
        ''' </summary>
        Public TEXT_TRANSPARENCY As String
        Public USE_TEXT As Boolean


    End Structure

    ''' <summary>
    ''' Shared settings instance that every function reads; it must be filled before any of them is
    ''' called.
    ''' </summary>
    Public Wasserzeichen As Wasserzeichen_Felder
    ''' <summary>
    ''' Draws LOGOBILD unscaled onto a clone of Originalbild, using the same position, grey and
    ''' alpha logic as PictureBitmapWatermark but with the logo at its original size.
    ''' </summary>
    Public Function AddWatermarkLogoandReturnImage() As Bitmap
        Dim Rückgabebild As Bitmap

        ' Clone returns Object, and assigning it to a Bitmap relies on implicit conversion.
        Rückgabebild = Wasserzeichen.Originalbild.Clone()

        If Rückgabebild Is Nothing Then
            Return Nothing
        Else
            Dim playerPicImage As Image = Wasserzeichen.LOGOBILD
            Dim iWasserzeichenWidth As Integer = playerPicImage.Width
            Dim iWasserzeichenHeight As Integer = playerPicImage.Height
            Dim xpos As Integer = 0  ' X Position des Bildes danach eventuell setzen
            Dim ypos As Integer = 0  'Y Position des Bildes danach eventuell setzen
            ' The / divisions give Doubles that are rounded when stored in an Integer; for
            ' example, a width of 801 and a logo of 100 give 400.5 - 50 = 350.5, which rounds to
            ' the even 350.
            Select Case Wasserzeichen.GRAPHIC_POSITION
                Case "1" 'oben links
                    xpos = 2
                    ypos = 2
                Case "2" 'oben mittig
                    xpos = Rückgabebild.Width / 2 - iWasserzeichenWidth / 2
                    ypos = 2
                Case "3" 'oben rechts
                    ' Right and bottom cells keep a 2 pixel margin, as the left and top cells do
                    ' with 2; a logo wider than the image gives a negative x, and the overflow is
                    ' clipped.
                    xpos = (Rückgabebild.Width - iWasserzeichenWidth) - 2
                    ypos = 2
                Case "4" 'links mittig
                    xpos = 2
                    ypos = Rückgabebild.Height / 2 - iWasserzeichenHeight / 2
                Case "5" 'mittig
                    xpos = Rückgabebild.Width / 2 - iWasserzeichenWidth / 2
                    ypos = Rückgabebild.Height / 2 - iWasserzeichenHeight / 2
                Case "6" 'rechts mittig
                    xpos = (Rückgabebild.Width - iWasserzeichenWidth) - 2
                    ypos = Rückgabebild.Height / 2 - iWasserzeichenHeight / 2
                Case "7" 'unten links
                    xpos = 2
                    ypos = (Rückgabebild.Height - iWasserzeichenHeight) - 2
                Case "8" 'unten mittig
                    xpos = Rückgabebild.Width / 2 - iWasserzeichenWidth / 2
                    ypos = (Rückgabebild.Height - iWasserzeichenHeight) - 2
                Case "9" 'unten rechts
                    xpos = (Rückgabebild.Width - iWasserzeichenWidth) - 2
                    ypos = (Rückgabebild.Height - iWasserzeichenHeight) - 2
            End Select


            Dim grafik As Graphics = Graphics.FromImage(Rückgabebild)
            Dim wAttributes As New ImageAttributes

            ' A new ColorMatrix is the identity, so without greying only the alpha entry set below
            ' changes the drawn logo.
            Dim cMatrix As New ColorMatrix

            If Wasserzeichen.GRAPHIC_CONVERT2GREY Then
                '-------------------------------------------------
                '===== Bild konvertieren in Graustufenbild =======
                '-------------------------------------------------
                '// Die ColorMatrix-Klasse enthält eine Matrix aus 5x5
                '// Fließkommazahlen. Sie repräsentieren die additve Farbe
                '// die im Wertebereich zwischen 0.0 und 1.0 liegen.
                '//
                '// R, G, B,   A, W
                '// R  0.3  0.3  0.3   0  0
                '// G  0.6  0.6  0.6   0  0
                '// B  0.1  0.1  0.1   0  0
                '// A  0    0    0     1  0
                '// W  0    0    0     0  1

                cMatrix = New ColorMatrix({New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.6F, 0.6F, 0.6F, 0, 0}, New Single() {0.1F, 0.1F, 0.1F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}})
            End If
            '---------------------------------------------
            ' Transparenz einstellen in 10er Schritten
            '---------------------------------------------
            Select Case Wasserzeichen.GRAPHIC_TRANSPARENCY
                Case "100%"
                    ' Matrix33 scales the alpha channel, so 1.0 keeps the logo opaque and 0.1
                    ' leaves a tenth of its opacity.
                    cMatrix.Matrix33 = 1.0F
                Case "75%"
                    cMatrix.Matrix33 = 0.5F
                Case "50%"
                    cMatrix.Matrix33 = 0.4F
                Case "25%"
                    cMatrix.Matrix33 = 0.2F
                Case "10%"
                    cMatrix.Matrix33 = 0.1F
                Case Else
                    cMatrix.Matrix33 = 0.4F
            End Select

            wAttributes.SetColorMatrix(cMatrix)

            If Wasserzeichen.GRAPHIC_AUTOTRANSPARENCY = True Then
                ' Reads the pixel at (1,1) as the background colour; every pixel of exactly that
                ' colour becomes fully transparent.
                Dim ablackSpot As Color = Wasserzeichen.LOGOBILD.GetPixel(1, 1)
                Wasserzeichen.LOGOBILD.MakeTransparent(ablackSpot)
            Else
                Wasserzeichen.LOGOBILD.MakeTransparent(Wasserzeichen.GRAPHIC_TRANSPARENCY_COLOR)
            End If

            Dim rect As New Rectangle(xpos, ypos, Wasserzeichen.LOGOBILD.Width, Wasserzeichen.LOGOBILD.Height)
            ' The source rectangle and the target rectangle are the same size, so the logo is
            ' drawn pixel for pixel and faded only through wAttributes.
            grafik.DrawImage(Wasserzeichen.LOGOBILD, rect, 0, 0, Wasserzeichen.LOGOBILD.Width, Wasserzeichen.LOGOBILD.Height, GraphicsUnit.Pixel, wAttributes)
            wAttributes.Dispose()
            grafik.Dispose()

            Return Rückgabebild
        End If

    End Function

    ''' <summary>
    ''' Draws WATERMARK_TEXT onto a copy of Originalbild, shrinking the font until the text fits the
    ''' width, and returns the copy even when measuring or drawing fails. The failures are written
    ''' through Protokoll.WriteEntry.
    ''' </summary>
    Public Function PictureTextWatermark() As Bitmap
        ' Ermittelt nach den gesetzten Paramternn einen örtlichen Punkt und 
        ' erzeugt ein Wasserzeichen auf einem Bitmap.

        Dim szWasserzeichen As SizeF
        Dim returnValue As Bitmap
        Try
            ' Any exception while cloning ends the method with Nothing, so callers must handle a
            ' Nothing result.
            returnValue = Wasserzeichen.Originalbild.Clone()

        Catch ex As Exception
            'Die Imagefunktion hat eventuel die Datei eräumt. Deshalb gibt es hier immer eine 
            'Fehlermeldung: Bild ist nicht bereit
            Return Nothing

        End Try
        Dim x As Single = 0
        Dim y As Single = 0

        If returnValue Is Nothing Then
            Return Nothing
        Else
            Dim grafik As Graphics
            Try
                ' Graphics.FromImage throws for images with an indexed pixel format; the Catch
                ' then copies the pixels into a new Bitmap that has the default pixel format, and
                ' it draws onto that copy instead.
                grafik = Graphics.FromImage(returnValue)
            Catch ex As Exception
                Dim tempImage As Image = returnValue

                returnValue = New Bitmap(returnValue.Width, returnValue.Height)
                grafik = Graphics.FromImage(returnValue)
                grafik.DrawImage(tempImage, New Rectangle(0, 0,
                                                         returnValue.Width, returnValue.Height),
                                                         0, 0, returnValue.Width, returnValue.Height,
                                                         GraphicsUnit.Pixel)
                ' Only the discarded clone is disposed here; returnValue now refers to the new
                ' bitmap.
                tempImage.Dispose()
            End Try


            Dim schrift As Font = Wasserzeichen.WATERMARK_TEXT.Font
            ' Keeps a reference to the control's own font so that later Dispose calls release only
            ' the fonts this method creates.
            Dim originalSchrift As Font = schrift

            Try
                '-----------------------------------------------------------------------------------------
                ' Ermittle die Größe der Zeichenkette. Dieser Teil war meine Hauptschwierigkeit
                ' Wenn der Text zu groß ist, wird er um ein Prozent abgespeckt : -
                '-----------------------------------------------------------------------------------------
                szWasserzeichen = grafik.MeasureString(Wasserzeichen.WATERMARK_TEXT.Text, schrift)

            Catch ex As Exception
                Meldung = "Beim Berechnen der Schriftgröße ist ein Fehler aufgetreten. " & ex.Message
                Protokoll.WriteEntry("AddWatermarkTextandReturnImage: " & Meldung, 999)

            End Try

            ' Only the width is checked, so text taller than the image is not shrunk.
            If szWasserzeichen.Width > returnValue.Size.Width Then
                Dim sz1 As Single
                ' Each pass lowers the size by one; for example, 12 pt text that measures 900 px
                ' on an 800 px image is tried at 11, 10 and so on until it measures 800 px or
                ' less.
                Do While szWasserzeichen.Width > returnValue.Size.Width

                    sz1 = schrift.SizeInPoints
                    ' Reaching exactly 1 pt ends the method and returns the copy without any text
                    ' drawn on it.
                    If sz1 = 1 Then
                        Meldung = "Beim Berechnen der Schriftgröße ist ein Fehler aufgetreten. "
                        Protokoll.WriteEntry("AddWatermarkTextandReturnImage: " & Meldung, 999)
                        If schrift IsNot originalSchrift Then schrift.Dispose()
                        grafik.Dispose()
                        Return returnValue
                    End If
                    If sz1 < 2 Then
                        ' Sizes between 1 and 2 are raised to 2, so the next font is exactly 1 and
                        ' the check above stops the loop on the following pass.
                        sz1 = 2
                    End If
                    Dim alteSchrift As Font = schrift
                    schrift = New Font(schrift.FontFamily, sz1 - 1, schrift.Style, schrift.Unit)
                    ' Each font built by the loop is disposed once it has been replaced, but the
                    ' control's font never is.
                    If alteSchrift IsNot originalSchrift Then alteSchrift.Dispose()
                    szWasserzeichen = grafik.MeasureString(Wasserzeichen.WATERMARK_TEXT.Text, schrift)
                Loop

            End If


            '-------------------------------------------------
            '===========  Festlegung der Textposition  ======
            '-------------------------------------------------
            'x oben links, 
            'x oben mittig, 
            'x oben rechts, 
            'x mitte links, 
            'x mitte, 
            'x mitte rechts, 
            'x unter links, 
            'x unter mitte, 
            'x unter rechts.

            Select Case Wasserzeichen.TEXT_POSITION
                Case "1" 'oben links
                    ' Horizontal margins are 5 pixels, the top margin is 15 and the bottom margin
                    ' is 5.
                    x = Convert.ToInt32(5)
                    y = Convert.ToInt32(15)
                Case "2" 'oben mittig
                    ' Convert.ToInt32 rounds half to even; an 800 px image and 300 px text give x
                    ' = (800 - 300) / 2 = 250.
                    x = Convert.ToInt32((returnValue.Size.Width - szWasserzeichen.Width) / 2)
                    y = Convert.ToInt32(15)
                Case "3" 'oben rechts
                    x = Convert.ToInt32(returnValue.Size.Width - szWasserzeichen.Width - 5)
                    y = Convert.ToInt32(15)
                Case "4" 'links mittig
                    x = Convert.ToInt32(5)
                    y = Convert.ToInt32((returnValue.Size.Height - szWasserzeichen.Height) / 2)
                Case "5" 'mittig
                    x = Convert.ToInt32((returnValue.Size.Width - szWasserzeichen.Width) / 2)
                    y = Convert.ToInt32((returnValue.Size.Height - szWasserzeichen.Height) / 2)
                Case "6" 'rechts mittig
                    x = Convert.ToInt32(returnValue.Size.Width - szWasserzeichen.Width - 5)
                    y = Convert.ToInt32((returnValue.Size.Height - szWasserzeichen.Height) / 2)
                Case "7" 'unten links
                    x = Convert.ToInt32(5)
                    ' Here the 5 pixel bottom margin is subtracted after rounding, not inside
                    ' Convert.ToInt32.
                    y = Convert.ToInt32(returnValue.Size.Height - szWasserzeichen.Height) - 5
                Case "8" 'unten mittig
                    x = Convert.ToInt32((returnValue.Size.Width - szWasserzeichen.Width) / 2)
                    y = Convert.ToInt32(returnValue.Size.Height - szWasserzeichen.Height) - 5
                Case "9" 'unten rechts
                    x = Convert.ToInt32(returnValue.Size.Width - szWasserzeichen.Width - 5)
                    y = Convert.ToInt32(returnValue.Size.Height - szWasserzeichen.Height) - 5
            End Select

            '-------------------------------------------------
            '===========  Festlegung der Textfarbe     =======
            '--------------------------------------------------

            Dim tColor As Int32

            Select Case Wasserzeichen.TEXT_TRANSPARENCY
                Case "100%"
                    tColor = 255
                Case "75%"
                    tColor = 191
                Case "50%"
                    tColor = 127
                Case "25%"
                    tColor = 64
                Case "10%"
                    tColor = 25
                Case Else
                    tColor = 127
            End Select
            Dim tBrush As SolidBrush = Nothing
            Try
                ' Color.FromArgb keeps the red, green and blue of ForeColor and only replaces its
                ' alpha with tColor.
                tBrush = New SolidBrush(Color.FromArgb(tColor, Wasserzeichen.WATERMARK_TEXT.ForeColor))
            Catch ex As Exception
                ' After a failure tBrush stays Nothing, so the DrawString below throws as well and
                ' its Catch writes a second entry.
                Protokoll.WriteEntry("PictureTextWatermark: Fehler bei tBrush Festlegung: " & ex.Message, 999)

            End Try
            Try
                grafik.DrawString(Wasserzeichen.WATERMARK_TEXT.Text, schrift, tBrush, x, y)
            Catch ex As Exception
                Protokoll.WriteEntry("PictureTextWatermark: Fehler bei Drawstring: " & ex.Message, 999)

            End Try

            ' Disposes only what this method created; the control's font and the returned bitmap
            ' stay alive.
            If tBrush IsNot Nothing Then tBrush.Dispose()
            If schrift IsNot originalSchrift Then schrift.Dispose()
            grafik.Dispose()

            Return returnValue

        End If

    End Function
    ''' <summary>
    ''' Scales LOGOBILD with WatermarkScaleImage, places the scaled copy on a clone of Originalbild,
    ''' and applies grey conversion, alpha and transparency only to that copy, so LOGOBILD itself is
    ''' left unchanged.
    ''' </summary>
    Function PictureBitmapWatermark() As Bitmap
        ' Declared as Image so the fallback below can replace it; it is converted to a Bitmap on
        ' return.
        Dim returnValue As Image = Wasserzeichen.Originalbild.Clone()

        If returnValue Is Nothing Then
            Return Nothing
        ElseIf IsNothing(Wasserzeichen.LOGOBILD) Then
            Return Nothing
        Else
            ' The logo is bounded by GRAPHIC_SCALE percent of Originalbild, so the grid positions
            ' below use the scaled size.
            Dim Logo = WatermarkScaleImage() ' Hilfsprogramm von unten

            Dim grafik As Graphics
            Try
                grafik = Graphics.FromImage(returnValue)
            Catch
                Dim tempImage As Image = returnValue

                returnValue = New Bitmap(returnValue.Width, returnValue.Height)
                grafik = Graphics.FromImage(returnValue)
                grafik.DrawImage(tempImage, New Rectangle(0, 0,
                                                         returnValue.Width,
                                                         returnValue.Height),
                                                         0, 0, returnValue.Width,
                                                         returnValue.Height, GraphicsUnit.Pixel)
                tempImage.Dispose()
            End Try


            Dim x As Integer = 0  ' X Position des Bildes danach eventuell setzen
            Dim y As Integer = 0  'Y Position des Bildes danach eventuell setzen
            Select Case Wasserzeichen.GRAPHIC_POSITION
                Case "1" 'oben links
                    x = 2
                    y = 2
                Case "2" 'oben mittig
                    ' Integer division \ truncates here; an 801 px image and a 75 px logo give 400
                    ' - 37 = 363.
                    x = returnValue.Width \ 2 - Logo.Width \ 2
                    y = 2
                Case "3" 'oben rechts
                    x = (returnValue.Width - Logo.Width) - 2
                    y = 2
                Case "4" 'links mittig
                    x = 2
                    y = returnValue.Height \ 2 - Logo.Height \ 2
                Case "5" 'mittig
                    x = returnValue.Width \ 2 - Logo.Width \ 2
                    y = returnValue.Height \ 2 - Logo.Height \ 2
                Case "6" 'rechts mittig
                    x = (returnValue.Width - Logo.Width) - 2
                    y = returnValue.Height \ 2 - Logo.Height \ 2
                Case "7" 'unten links
                    x = 2
                    y = (returnValue.Height - Logo.Height) - 2
                Case "8" 'unten mittig
                    x = returnValue.Width \ 2 - Logo.Width \ 2
                    y = (returnValue.Height - Logo.Height) - 2
                Case "9" 'unten rechts
                    x = (returnValue.Width - Logo.Width) - 2
                    y = (returnValue.Height - Logo.Height) - 2
            End Select

            Dim wAttributes As New ImageAttributes

            Dim cMatrix As New ColorMatrix

            If Wasserzeichen.GRAPHIC_CONVERT2GREY Then
                '-------------------------------------------------
                '===== Bild konvertieren in Graustufenbild =======
                '-------------------------------------------------
                '// Die ColorMatrix-Klasse enthält eine Matrix aus 5x5
                '// Fließkommazahlen. Sie repräsentieren die additve Farbe
                '// die im Wertebereich zwischen 0.0 und 1.0 liegen.
                '//
                '// R, G, B,   A, W
                '// R  0.3  0.3  0.3   0  0
                '// G  0.6  0.6  0.6   0  0
                '// B  0.1  0.1  0.1   0  0
                '// A  0    0    0     1  0
                '// W  0    0    0     0  1

                cMatrix = New ColorMatrix({New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.6F, 0.6F, 0.6F, 0, 0}, New Single() {0.1F, 0.1F, 0.1F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}})

            End If
            '---------------------------------------------
            ' Transparenz einstellen in 10er Schritten
            '---------------------------------------------
            Select Case Wasserzeichen.GRAPHIC_TRANSPARENCY
                Case "100%"
                    cMatrix.Matrix33 = 1.0F
                Case "75%"
                    cMatrix.Matrix33 = 0.5F
                Case "50%"
                    cMatrix.Matrix33 = 0.4F
                Case "25%"
                    cMatrix.Matrix33 = 0.2F
                Case "10%"
                    cMatrix.Matrix33 = 0.1F
                Case Else
                    cMatrix.Matrix33 = 0.4F
            End Select

            wAttributes.SetColorMatrix(cMatrix)

            If Wasserzeichen.GRAPHIC_AUTOTRANSPARENCY = True Then
                ' Works on the scaled copy, where interpolation may have blended the edge pixels,
                ' so colours close to the picked one can stay visible.
                Dim ablackSpot As Color = Logo.GetPixel(1, 1)
                Logo.MakeTransparent(ablackSpot)
            Else
                Logo.MakeTransparent(Wasserzeichen.GRAPHIC_TRANSPARENCY_COLOR)

            End If

            Dim rect As New Rectangle(x, y, Logo.Width, Logo.Height)
            grafik.DrawImage(Logo, rect, 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, wAttributes)
            wAttributes.Dispose()
            grafik.Dispose()
            ' The scaled copy is created by this method and is disposed after drawing.
            Logo.Dispose()

            Return returnValue


        End If

    End Function
    ''' <summary>
    ''' Draws the text first and then the logo on top, so the logo covers the text wherever they
    ''' overlap.
    ''' </summary>
    Function PictureBitmapTextWatermark() As Bitmap
        Dim testResult As Bitmap = PictureTextWatermark()

        ' Replaces the shared source image with the text result, so PictureBitmapWatermark and
        ' WatermarkScaleImage work on it, and Originalbild stays changed after this call.
        Wasserzeichen.Originalbild = testResult
        Return PictureBitmapWatermark()


    End Function

    ''' <summary>
    ''' Returns a new bitmap that fits LOGOBILD inside a box of GRAPHIC_SCALE percent of
    ''' Originalbild and keeps its aspect ratio; it enlarges the logo when the box is bigger.
    ''' </summary>
    Function WatermarkScaleImage() As Bitmap


        ' Aspekt-Bild-Format beibehalten
        Dim newmaxWidth As Integer = Wasserzeichen.Originalbild.Width * (Wasserzeichen.GRAPHIC_SCALE / 100)
        Dim newmaxHeight As Integer = Wasserzeichen.Originalbild.Height * (Wasserzeichen.GRAPHIC_SCALE / 100)
        Dim maxHeightRatio As Double = newmaxHeight / Wasserzeichen.LOGOBILD.Height
        Dim maxWidthRatio As Double = newmaxWidth / Wasserzeichen.LOGOBILD.Width
        Dim newRatio As Double
        'Die kleinste Ratio Nehmen
        If maxHeightRatio > maxWidthRatio Then
            ' The smaller ratio ensures that both sides fit; a 400x100 logo in a 200x160 box has
            ' ratios 0.5 and 1.6, so 0.5 is used.
            newRatio = maxWidthRatio
        Else
            newRatio = maxHeightRatio
        End If

        ' Continuing the example, 400 * 0.5 and 100 * 0.5 give 200x50. A scale small enough to
        ' round a side down to 0 makes the Bitmap constructor below throw.
        Dim newWidth As Integer = Wasserzeichen.LOGOBILD.Width * newRatio
        Dim newHeight As Integer = Wasserzeichen.LOGOBILD.Height * newRatio

        Dim newImage As New Bitmap(newWidth, newHeight)
        Using g As Graphics = Graphics.FromImage(newImage)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(Wasserzeichen.LOGOBILD, New Rectangle(0, 0, newWidth, newHeight))
        End Using


        Return newImage
    End Function
    ''' <summary>
    ''' Entry point that picks one of four cases from USE_TEXT and USE_GRAPHIC; the four conditions
    ''' exclude each other, so exactly one branch runs and writes its log entry.
    ''' </summary>
    Public Function WasserzeichenEinbinden() As Bitmap
        Dim Rückgabebild As Bitmap = Nothing
        '--------------------Hier werden die Einstellungen für das Wasserzeichen gesetzt--------------------
        If Wasserzeichen.USE_TEXT = True And Wasserzeichen.USE_GRAPHIC = True Then
            ' Both flags set: text and then logo; this changes Wasserzeichen.Originalbild as a
            ' side effect.
            Rückgabebild = PictureBitmapTextWatermark()
            Protokoll.WriteEntry("WasserzeichenEinbinden: Text + Grafik wurde eingebunden", 999)
        End If

        If Wasserzeichen.USE_TEXT = True And Wasserzeichen.USE_GRAPHIC = False Then
            Rückgabebild = PictureTextWatermark()
            Protokoll.WriteEntry("WasserzeichenEinbinden: Text wurde eingebunden", 999)
        End If

        If Wasserzeichen.USE_TEXT = False And Wasserzeichen.USE_GRAPHIC = True Then
            Rückgabebild = PictureBitmapWatermark()
            Protokoll.WriteEntry("WasserzeichenEinbinden: Grafik wurde eingebunden", 999)
        End If

        If Wasserzeichen.USE_TEXT = False And Wasserzeichen.USE_GRAPHIC = False Then
            ' Returns the shared source bitmap itself, not a copy, so disposing the result also
            ' disposes Wasserzeichen.Originalbild.
            Rückgabebild = Wasserzeichen.Originalbild
            Protokoll.WriteEntry("WasserzeichenEinbinden: kein Wasserzeichen gewünscht", 999)

        End If

        Return Rückgabebild


    End Function

End Module
