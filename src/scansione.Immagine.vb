' Loads a scanned image, lets the user turn and tilt it, and keeps three views of it in step:
' originale holds the image as loaded, picDest the working copy, and immagine a preview scaled to
' fit its box. Each rotate or tilt handler rebuilds picDest, then regenerates the preview and
' recomputes proporw, proporh and cofw, which relate preview pixels to picDest. inclinazione holds
' the total turn in degrees, so the tilt buttons can redraw from originale at the absolute angle.
' The photo and signature get brightness, contrast and gamma through a lookup table, can be erased
' by hand on 400x480 and 360x72 working bitmaps, and the signature can be written as a JPEG kept
' under 19900 bytes; two helpers decode web service replies.
Imports System.IO
Imports System.Xml
Partial Public Class scansione
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Picks an image file and loads it into both originale and picDest, then builds the fitted
    ''' preview and the scale factors that the other handlers rely on.
    ''' </summary>
    Private Sub AcqFile_Click(sender As System.Object, e As System.EventArgs) Handles AcqFile.Click
        Dim openFileDialog1 As New OpenFileDialog()
        With openFileDialog1
            .Title = "Seleziona il file immagine da caricare"
            .Filter = "Immagini|*.jpeg;*.jpg;*.bmp;*.png;*.tif;*.tiff|" &
                     "Tutti i files|*.*"
            If .ShowDialog() = DialogResult.OK Then
                ' imgload is set as soon as a file is chosen, before the load is attempted.
                imgload = 1
            Else
                Exit Sub
            End If
        End With

        ' A file that cannot be decoded raises here; the handler then restores the cursor, hides
        ' ATTESA and leaves the previous images in place.
        Try
            Me.Cursor = Cursors.WaitCursor
            originale.Load(openFileDialog1.FileName)
            picDest.Load(openFileDialog1.FileName)
        Catch
            Me.Cursor = Cursors.Arrow
            ATTESA.Visible = False
            MsgBox("Il file selezionato non sembra una immagine valida.")
            Exit Sub
        End Try
        ' The preview keeps the aspect ratio by using the smaller of the two box/image ratios,
        ' e.g. a 400x300 box and a 1600x1000 image give 0.25 and 0.3, so 0.25 and a 400x250
        ' preview.
        Dim picx As Bitmap = originale.Image
        Dim nPercentW As Double = (immagine.Size.Width / picx.Width)
        Dim nPercentH As Double = (immagine.Size.Height / picx.Height)
        Dim nPercent As Double = Math.Min(nPercentW, nPercentH)
        Dim nWidth As Integer = CInt(picx.Width * nPercent)
        Dim nHeight As Integer = CInt(picx.Height * nPercent)
        Dim img2 As Bitmap = New Bitmap(picx, New Size(nWidth, nHeight))
        ' The old preview bitmap is disposed before it is replaced, since it is no longer
        ' referenced anywhere else.
        If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
        immagine.Image = img2

        ' cofw divides the longer side of the picDest control by the matching preview side; with a
        ' square control the height is divided by the preview width. E.g. picDest 800 wide by 600
        ' high and a 400-pixel-wide preview give cofw = 2.
        proporw = img2.Width
        proporh = img2.Height
        If picDest.Height > picDest.Width Then

            cofw = picDest.Height / proporh

        End If
        If picDest.Height < picDest.Width Then

            cofw = picDest.Width / proporw
        End If
        If picDest.Height = picDest.Width Then

            cofw = picDest.Height / proporw
        End If

        Me.Cursor = Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Stretches img to x by y on a new 300 dpi bitmap. The input img is disposed, so callers must
    ''' not use it after this call.
    ''' </summary>
    Public Shared Function resizex(ByVal x As Integer, ByVal y As Integer, ByVal img As Image) As Image

        Dim myBmp = New Bitmap(x, y)

        myBmp.SetResolution(300, 300)

        Dim myGraphics As Graphics = Graphics.FromImage(myBmp)
        myGraphics.DrawImage(img, 0, 0, x, y)
        myGraphics.Dispose()
        img.Dispose()

        Return myBmp

    End Function

    Public Shared Sub SaveAsJpeg(ByVal pathFinale As String, ByVal img As Image, ByVal quality As Integer)
        ' Quality is the JPEG encoder's 0..100 scale; anything outside it throws before any file
        ' is written.
        If quality < 0 OrElse quality > 100 Then
            Throw New ArgumentOutOfRangeException("Qualità deve essere compresa tra 0 e 100")
        End If

        'l'EncoderParameter prende il codice della qualità come primo argomento
        Dim qualityParam = _
          New System.Drawing.Imaging.EncoderParameter( _
            System.Drawing.Imaging.Encoder.Quality, CLng(quality))
        'Elenco di tutti gli encoders che sono su questo sistema
        Dim jpegCodec As System.Drawing.Imaging.ImageCodecInfo = _
          GetEncoderInfo("image/jpeg")
        Dim encoderParams As New System.Drawing.Imaging.EncoderParameters(1)
        encoderParams.Param(0) = qualityParam
        ' If no JPEG encoder is installed, jpegCodec is Nothing when it reaches Save.
        img.Save(pathFinale, jpegCodec, encoderParams)
    End Sub

    ''' <summary>
    ''' Linear search of the installed encoders by MIME type; returns Nothing when none matches,
    ''' because the function's implicit return value is never assigned.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                GetEncoderInfo = encoders(j)
                Exit For
            End If
        Next j
    End Function

    ''' <summary>
    ''' Delegates to SaveAsJpeg, so quality outside 0..100 throws here as well.
    ''' </summary>
    Public Shared Sub saveThumbnailJpeg(ByVal quality As Integer,
                                        ByVal img As Image, ByVal x As Integer, ByVal y As Integer, ByVal pathFinale As String)



        SaveAsJpeg(pathFinale, img, quality)
    End Sub
    ''' <summary>
    ''' The Using block disposes the image as soon as the height is read, which releases the lock
    ''' that FromFile keeps on the file.
    ''' </summary>
    Public Shared Function getHeight(ByVal imgPath As String) As Integer
        Using img As Image = Image.FromFile(imgPath)
            Return img.Height
        End Using
    End Function

    Public Shared Function getWidth(ByVal imgPath As String) As Integer
        Using img As Image = Image.FromFile(imgPath)
            Return img.Width
        End Using
    End Function
    ''' <summary>
    ''' Turns the working image 90 degrees clockwise, rebuilds the preview from it, and lowers
    ''' inclinazione by 90.
    ''' </summary>
    Private Sub RuotaDX_Click(sender As System.Object, e As System.EventArgs) Handles RuotaDX.Click
        If immagine.Image Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Una copia: libgdiplus (Mono) corrompe la memoria girando sul posto una bitmap a 24 bit
        ' già disegnata.
        Dim img As Bitmap = If(picDest.Image Is Nothing, Nothing, New Bitmap(picDest.Image))
        If Not img Is Nothing Then

            ' Rotate90FlipNone swaps width and height, so the preview is rescaled from the rotated
            ' bitmap instead of being reused.
            img.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
            ' The copy replaces the control's bitmap, so the old one is disposed only after the
            ' rotated copy exists.
            picDest.Image.Dispose()
            picDest.Image = img
        End If

        Dim picw As Bitmap = picDest.Image
        Dim nPercentW As Double = (immagine.Size.Width / picw.Width)
        Dim nPercentH As Double = (immagine.Size.Height / picw.Height)
        Dim nPercent As Double = Math.Min(nPercentW, nPercentH)
        Dim nWidth As Integer = CInt(picw.Width * nPercent)
        Dim nHeight As Integer = CInt(picw.Height * nPercent)
        Dim img2 As Bitmap = New Bitmap(picw, New Size(nWidth, nHeight))
        If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
        immagine.Image = img2
        proporw = img2.Width
        proporh = img2.Height
        If picDest.Height > picDest.Width Then

            cofw = picDest.Height / proporh

        End If
        If picDest.Height < picDest.Width Then

            cofw = picDest.Width / proporw
        End If
        If picDest.Height = picDest.Width Then

            cofw = picDest.Height / proporw
        End If
        ' A clockwise turn counts as negative. Once the total reaches -360 it is brought back by a
        ' full turn, e.g. -270 - 90 = -360 becomes 0.
        inclinazione = inclinazione - 90
        If (inclinazione * -1) >= 360 Then
            inclinazione = inclinazione + 360
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Mirror of RuotaDX_Click: Rotate270FlipNone turns counterclockwise and inclinazione rises by
    ''' 90.
    ''' </summary>
    Private Sub RuotaSx_Click(sender As System.Object, e As System.EventArgs) Handles RuotaSx.Click
        If immagine.Image Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Una copia: libgdiplus (Mono) corrompe la memoria girando sul posto una bitmap a 24 bit
        ' già disegnata.
        Dim img As Bitmap = If(picDest.Image Is Nothing, Nothing, New Bitmap(picDest.Image))
        If Not img Is Nothing Then

            img.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
            picDest.Image.Dispose()
            picDest.Image = img
        End If

        Dim picx As Bitmap = picDest.Image
        Dim nPercentW As Double = (immagine.Size.Width / picx.Width)
        Dim nPercentH As Double = (immagine.Size.Height / picx.Height)
        Dim nPercent As Double = Math.Min(nPercentW, nPercentH)
        Dim nWidth As Integer = CInt(picx.Width * nPercent)
        Dim nHeight As Integer = CInt(picx.Height * nPercent)
        Dim img2 As Bitmap = New Bitmap(picx, New Size(nWidth, nHeight))
        If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
        immagine.Image = img2

        proporw = img2.Width
        proporh = img2.Height
        If picDest.Height > picDest.Width Then

            cofw = picDest.Height / proporh

        End If
        If picDest.Height < picDest.Width Then

            cofw = picDest.Width / proporw
        End If
        If picDest.Height = picDest.Width Then

            cofw = picDest.Height / proporw
        End If
        Me.Cursor = Cursors.Arrow
        inclinazione = inclinazione + 90
        ' Wraps at +360, so counterclockwise totals stay below 360 (270 + 90 = 360 becomes 0).
        If inclinazione >= 360 Then
            inclinazione = inclinazione - 360
        End If
    End Sub

    ''' <summary>
    ''' Turns a web service reply into "OK" plus the text after the result's first two characters,
    ''' or "KO" after showing the reason in msgeca. The checks run in order: empty reply, SOAP
    ''' fault, busy server, then the XML result element.
    ''' </summary>
    Function leggitrasmwsfot(responso As String, csezrespo As String, cdettaglio As String) As String
        ' With Resume Next, a reply that is not valid XML makes LoadXml fail silently. The empty
        ' document then yields no result element, messret stays empty, and the unknown-error KO is
        ' returned.
        On Error Resume Next
        leggitrasmwsfot = ""
        Dim messret As String = ""
        Dim puntini As Integer = 0
        If responso = "" Then
            messret = "I Web Service hanno risposto con un messaggio vuoto."
            msgeca.avviso.Text = messret
            msgeca.ShowDialog()
            leggitrasmwsfot = "KO"
            Exit Function
        End If
        ' The fault text lies between the '>' that closes the opening tag and the closing tag,
        ' e.g. <faultstring xml:lang="en">Bad file</faultstring> gives "Bad file".
        If InStr(1, responso, "<faultstring xml:lang=") <> 0 Then
            puntini = InStr(1, responso, "<faultstring xml:lang=")
            puntini = InStr(puntini, responso, ">")
            puntini = puntini + 1
            Dim punfin As Integer = InStr(puntini, responso, "</faultstring>")
            messret = Mid(responso, puntini, (punfin - puntini))
            msgeca.avviso.Text = messret
            msgeca.ShowDialog()
            leggitrasmwsfot = "KO"
            Exit Function
        End If
        ' The reply is matched as plain text, so this check catches a busy-server message before
        ' any XML parsing.
        If InStr(1, responso, "it is being used by another") <> 0 Then
            messret = "Il server di WelteVo risulta occupato. Riprovare per favore."
            msgeca.avviso.Text = messret
            msgeca.ShowDialog()
            leggitrasmwsfot = "KO"
            Exit Function
        End If
        Dim document As XmlDocument = New XmlDocument()
        document.LoadXml(responso)
        If document.GetElementsByTagName("passafotoResult").Count > 0 Then
            messret = document.GetElementsByTagName("passafotoResult").Item(0).InnerText
        End If
        ' When both result elements are present, passafilesResult wins because it is read second.
        If document.GetElementsByTagName("passafilesResult").Count > 0 Then
            messret = document.GetElementsByTagName("passafilesResult").Item(0).InnerText
        End If
        If messret = "" Then
            msgeca.avviso.Text = "Si è verificato un errore sconosciuto durante il trasferimiento del file. Riprovare."
            msgeca.ShowDialog()
            leggitrasmwsfot = "KO"
            Exit Function
        End If
        ' The prefix check ignores case, so "ok123" returns "OK123". Any other text is shown to
        ' the user as the error and gives KO.
        If Mid(messret, 1, 2).ToUpper = "OK" Then
            leggitrasmwsfot = "OK" & messret.Substring(2)
        Else
            msgeca.avviso.Text = messret
            msgeca.ShowDialog()
            leggitrasmwsfot = "KO"
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Decodes base64 image data into an Image. It returns Nothing if either the base64 or the
    ''' image bytes are invalid.
    ''' </summary>
    Function base64toimg(ByVal base64string As String) As Image
        Try
            Dim bildinnome As Image
            Dim byteImg As Byte()
            Dim ms As New MemoryStream()
            ' Spaces are turned back into '+', a base64 character that becomes a space when the
            ' text passes through URL form decoding.
            byteImg = Convert.FromBase64String(base64string.Replace(" ", "+"))
            Dim imgdp As New ImageConverter
            bildinnome = imgdp.ConvertFrom(byteImg)
            Return bildinnome
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Tilts one degree clockwise by redrawing originale at the new absolute angle, so tilts never
    ''' accumulate resampling loss. Any error resets the cursor and shows the message.
    ''' </summary>
    Private Sub btnIncldx_Click(sender As System.Object, e As System.EventArgs) Handles btnIncldx.Click
        If immagine.Image Is Nothing Then Exit Sub
        On Error GoTo gestErr
        Me.Cursor = Cursors.WaitCursor
        ' The rectangle uses the size of the originale control, and its corners are centred on the
        ' origin so the rotation turns about the middle.
        Dim wid As Single = originale.Width
        Dim hi As Single = originale.Height
        Dim centro_x As Single = wid / 2
        Dim centro_y As Single = hi / 2
        Dim rect_image(3) As Point
        Dim i As Long
        ' The corner order is top-left, top-right, bottom-left, bottom-right. The first three are
        ' the order DrawImage expects for a destination parallelogram.
        rect_image(0) = New Point(0, 0)
        rect_image(1) = New Point(wid, 0)
        rect_image(2) = New Point(0, hi)
        rect_image(3) = New Point(wid, hi)
        For i = 0 To 3
            rect_image(i).X -= centro_x
            rect_image(i).Y -= centro_y
        Next i
        ' Decreasing by 1 means clockwise, the same sign convention as RuotaDX_Click.
        inclinazione = inclinazione - 1
        If (inclinazione * -1) >= 360 Then
            inclinazione = inclinazione + 360
        End If
        ' Degrees become radians; e.g. -1 degree gives theta of about -0.01745.
        Dim theta As Single = inclinazione * Math.PI _
                        / 180.0
        Dim cos_theta, sin_theta As Single
        sin_theta = Math.Sin(theta)
        cos_theta = Math.Cos(theta)
        Dim X, Y As Single
        For i = 0 To 3
            X = rect_image(i).X
            Y = rect_image(i).Y
            ' With y pointing down, this formula turns positive angles counterclockwise on screen.
            ' The results are stored in Point, which holds only integers, so each corner is
            ' rounded to a whole pixel.
            rect_image(i).X = X * cos_theta + Y * sin_theta
            rect_image(i).Y = -X * sin_theta + Y * cos_theta
        Next i
        Dim xmin As Single = rect_image(0).X
        Dim ymin As Single = rect_image(0).Y
        For i = 1 To 3
            If xmin > rect_image(i).X Then xmin = rect_image(i).X
            If ymin > rect_image(i).Y Then ymin = rect_image(i).Y
        Next i
        ' Shifting by the minimum puts the rotated bounding box at (0,0). Because the box is
        ' centred, its size is -2*xmin by -2*ymin, e.g. a 100x50 rectangle at 0 degrees gives xmin
        ' -50, ymin -25 and a 100x50 bitmap.
        For i = 0 To 3
            rect_image(i).X -= xmin
            rect_image(i).Y -= ymin
        Next i
        ' Create the output Bitmap and Graphics object.
        Dim bm_out As New Bitmap(CInt(-2 * xmin), CInt(-2 * ymin))
        Dim gr_out As Graphics = Graphics.FromImage(bm_out)
        ' Only three destination points are allowed by DrawImage; the fourth corner was needed
        ' only to find the bounds.
        ReDim Preserve rect_image(2)
        gr_out.DrawImage(originale.Image, rect_image)
        ' The previous working bitmap is disposed only after the new one has been drawn, so a
        ' failure during drawing leaves picDest untouched.
        If Not picDest.Image Is Nothing Then
            picDest.Image.Dispose()
        End If

        picDest.Image = bm_out
        gr_out.Dispose()

        Dim picw As Bitmap = picDest.Image
        Dim nPercentW As Double = (immagine.Size.Width / picw.Width)
        Dim nPercentH As Double = (immagine.Size.Height / picw.Height)
        Dim nPercent As Double = Math.Min(nPercentW, nPercentH)
        Dim nWidth As Integer = CInt(picw.Width * nPercent)
        Dim nHeight As Integer = CInt(picw.Height * nPercent)
        Dim img2 As Bitmap = New Bitmap(picw, New Size(nWidth, nHeight))
        If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
        immagine.Image = img2
        proporw = img2.Width
        proporh = img2.Height
        If picDest.Height > picDest.Width Then

            cofw = picDest.Height / proporh

        End If
        If picDest.Height < picDest.Width Then

            cofw = picDest.Width / proporw
        End If
        If picDest.Height = picDest.Width Then

            cofw = picDest.Height / proporw
        End If
        Me.Cursor = Cursors.Arrow

        Exit Sub
' Reached through On Error for any failure in the steps above, for example a zero-sized preview
' box.
gestErr:
        Me.Cursor = Cursors.Arrow
        MsgBox("Errore durante l'operazione :" & vbLf & Err.Description)

    End Sub

    ''' <summary>
    ''' Same as btnIncldx_Click, but it tilts one degree counterclockwise by raising inclinazione.
    ''' </summary>
    Private Sub btnInclsx_Click(sender As System.Object, e As System.EventArgs) Handles btnInclsx.Click
        If immagine.Image Is Nothing Then Exit Sub
        On Error GoTo gestErr
        Me.Cursor = Cursors.WaitCursor
        Dim wid As Single = originale.Width
        Dim hi As Single = originale.Height
        Dim centro_x As Single = wid / 2
        Dim centro_y As Single = hi / 2
        Dim rect_image(3) As Point
        Dim i As Long
        rect_image(0) = New Point(0, 0)
        rect_image(1) = New Point(wid, 0)
        rect_image(2) = New Point(0, hi)
        rect_image(3) = New Point(wid, hi)
        For i = 0 To 3
            rect_image(i).X -= centro_x
            rect_image(i).Y -= centro_y
        Next i

        inclinazione = inclinazione + 1
        If inclinazione >= 360 Then
            inclinazione = inclinazione - 360
        End If
        Dim theta As Single = inclinazione * Math.PI _
                        / 180.0
        Dim cos_theta, sin_theta As Single
        sin_theta = Math.Sin(theta)
        cos_theta = Math.Cos(theta)
        Dim X, Y As Single
        For i = 0 To 3
            X = rect_image(i).X
            Y = rect_image(i).Y
            rect_image(i).X = X * cos_theta + Y * sin_theta
            rect_image(i).Y = -X * sin_theta + Y * cos_theta
        Next i
        Dim xmin As Single = rect_image(0).X
        Dim ymin As Single = rect_image(0).Y
        For i = 1 To 3
            If xmin > rect_image(i).X Then xmin = rect_image(i).X
            If ymin > rect_image(i).Y Then ymin = rect_image(i).Y
        Next i
        For i = 0 To 3
            rect_image(i).X -= xmin
            rect_image(i).Y -= ymin
        Next i
        ' Create the output Bitmap and Graphics object.
        Dim bm_out As New Bitmap(CInt(-2 * xmin), CInt(-2 * ymin))
        Dim gr_out As Graphics = Graphics.FromImage(bm_out)
        ' Trims the array to the three points that DrawImage needs, as in btnIncldx_Click.
        ReDim Preserve rect_image(2)
        gr_out.DrawImage(originale.Image, rect_image)

        If Not picDest.Image Is Nothing Then
            picDest.Image.Dispose()
        End If

        picDest.Image = bm_out
        gr_out.Dispose()
        Dim picw As Bitmap = picDest.Image

        Dim nPercentW As Double = (immagine.Size.Width / picw.Width)
        Dim nPercentH As Double = (immagine.Size.Height / picw.Height)
        Dim nPercent As Double = Math.Min(nPercentW, nPercentH)
        Dim nWidth As Integer = CInt(picw.Width * nPercent)
        Dim nHeight As Integer = CInt(picw.Height * nPercent)
        Dim img2 As Bitmap = New Bitmap(picw, New Size(nWidth, nHeight))
        If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
        immagine.Image = img2
        proporw = img2.Width
        proporh = img2.Height
        If picDest.Height > picDest.Width Then

            cofw = picDest.Height / proporh

        End If
        If picDest.Height < picDest.Width Then

            cofw = picDest.Width / proporw
        End If
        If picDest.Height = picDest.Width Then

            cofw = picDest.Height / proporw
        End If
        Me.Cursor = Cursors.Arrow

        Exit Sub
gestErr:
        Me.Cursor = Cursors.Arrow
        MsgBox("Errore durante l'operazione :" & vbLf & Err.Description)

    End Sub

    Private Sub base_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub SbFirmaLum_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    ''' <summary>
    ''' Renders the adjusted signature at 360x72 and 300 dpi and saves it as a JPEG, lowering the
    ''' quality until the file is smaller than 19900 bytes.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim quality As Integer = 100

        If firma2.Image Is Nothing Then Exit Sub
        Dim thImg As Bitmap
        ' The signature is drawn once into this fixed-size bitmap, and every later save re-encodes
        ' the same pixels.
        thImg = New Bitmap(360, 72)
        thImg.SetResolution(300, 300)
        Dim grFirma As Graphics = Graphics.FromImage(thImg)
        grFirma.DrawImage(firma2.Image, 0, 0, 360, 72)
        grFirma.Dispose()
        Dim dialog As New SaveFileDialog()
        dialog.FileName = "Firma"
        dialog.Filter = "JPeg Image|*.jpg"
        dialog.Title = "Salva FIRMA in formato compatibile con Il Portale dell'Automobilista"
        dialog.FilterIndex = 1

        If dialog.ShowDialog() = DialogResult.OK AndAlso dialog.FileName <> "" Then

            Select Case dialog.FilterIndex
                Case 1

                    Dim jpgEncoder As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")

                    Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters(1)

                    Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(quality))
                    myEncoderParameters.Param(0) = myEncoderParameter
                    thImg.Save(Trim(dialog.FileName), jpgEncoder, myEncoderParameters)
                    Dim fii As New FileInfo(Trim(dialog.FileName))
                    ' Each pass re-reads the file size after saving, e.g. quality 100, then 98,
                    ' 96, and so on, until the file is below 19900 bytes.
                    If fii.Length >= 19900 Then
Xloop:
                        Dim fii2 As New FileInfo(Trim(dialog.FileName))
                        If fii2.Length >= 19900 Then
                            quality = quality - 2
                            saveThumbnailJpeg(quality, thImg, 360, 72, Trim(dialog.FileName))

                            GoTo Xloop
                        End If
                    End If
            End Select
        End If

        thImg.Dispose()
    End Sub
    ''' <summary>
    ''' Starts erasing on a left click by painting a white square of side drawWidth on both
    ''' bmpCorrente (adjusted) and bmpCorrente2 (unadjusted), so that both copies keep the same
    ''' erasures.
    ''' </summary>
    Private Sub PictGomma_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictGomma.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            drawOn = True
        Else
            Exit Sub
        End If
        ' The square is centred on the mouse, then moved left by half the cursor width and down by
        ' half its height, to line up with the eraser cursor image.
        X = e.X - drawWidth / 2
        Y = e.Y - drawWidth / 2
        'quasi poco ma sicuro
        X = X - PictGomma.Cursor.Size.Width / 2
        Y = Y + PictGomma.Cursor.Size.Height / 2
        prevX = e.X
        prevY = e.Y
        ' Both working bitmaps must be painted at the same coordinates; the two PictureBoxes show
        ' them directly, so Refresh is enough to display the change.
        Using g As Graphics = Graphics.FromImage(bmpCorrente)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
        End Using
        PictGomma.Refresh()
        Using g As Graphics = Graphics.FromImage(bmpCorrente2)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
        End Using
        fotogommata.Refresh()
    End Sub

    ''' <summary>
    ''' Signature version of the eraser: it paints on bmpCorrentef and bmpCorrentef2 in the same
    ''' way.
    ''' </summary>
    Private Sub firmagomma_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles FirmaGomma.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            drawOn = True

        Else
            Exit Sub
        End If
        X = e.X - drawWidth / 2
        Y = e.Y - drawWidth / 2
        X = X - FirmaGomma.Cursor.Size.Width / 2
        Y = Y + FirmaGomma.Cursor.Size.Height / 2
        prevX = e.X
        prevY = e.Y
        Using g As Graphics = Graphics.FromImage(bmpCorrentef)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
        End Using
        FirmaGomma.Refresh()
        Using g As Graphics = Graphics.FromImage(bmpCorrentef2)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
        End Using
        firmagommata.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps erasing while drawOn is set; the flag is cleared only by the shared MouseUp handler.
    ''' </summary>
    Private Sub PictGomma_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictGomma.MouseMove
        If drawOn Then
            X = e.X - drawWidth / 2
            Y = e.Y - drawWidth / 2
            X = X - PictGomma.Cursor.Size.Width / 2
            Y = Y + PictGomma.Cursor.Size.Height / 2
            Using g As Graphics = Graphics.FromImage(bmpCorrente)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
            End Using
            Using g As Graphics = Graphics.FromImage(bmpCorrente2)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                g.FillRectangle(Brushes.White, X, Y, drawWidth, drawWidth)
            End Using
            prevX = e.X
            prevY = e.Y
            PictGomma.Refresh()
            fotogommata.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The signature eraser paints circles while dragging, although the first click paints a
    ''' square.
    ''' </summary>
    Private Sub firmagomma_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles FirmaGomma.MouseMove
        If drawOn Then
            X = e.X - drawWidth / 2
            Y = e.Y - drawWidth / 2
            X = X - FirmaGomma.Cursor.Size.Width / 2
            Y = Y + FirmaGomma.Cursor.Size.Height / 2
            Using g As Graphics = Graphics.FromImage(bmpCorrentef)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                g.FillEllipse(Brushes.White, X, Y, drawWidth, drawWidth)
            End Using
            Using g As Graphics = Graphics.FromImage(bmpCorrentef2)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                g.FillEllipse(Brushes.White, X, Y, drawWidth, drawWidth)
            End Using
            prevX = e.X
            prevY = e.Y
            FirmaGomma.Refresh()
            firmagommata.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Opening the photo eraser builds the two 400x480 working bitmaps, resets the brush to 10, and
    ''' disables base while the panel is shown. Unchecking does nothing here; the panel is closed by
    ''' Button9_Click.
    ''' </summary>
    Private Sub GommaFo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles GommaFo.CheckedChanged
        If GommaFo.Checked = True Then


            PictGomma.Cursor = New Cursor(My.Resources.gomma.Handle)
            ' The visible copy starts from the adjusted foto2, so the user erases what they
            ' currently see.
            bmpCorrente = New Bitmap(400, 480)
            Dim g As Graphics = Graphics.FromImage(bmpCorrente)
            Using g
                g.DrawImage(foto2.Image, 0, 0, 400, 480)
            End Using
            PictGomma.Image = bmpCorrente
            ' Setting the size control resets the brush every time the panel opens, and drawWidth
            ' is then read from it.
            dimgomfo.Value = 10
            drawWidth = CSng(dimgomfo.Value)
            drawColor = Color.White
            PanGomma.BringToFront()
            PanGomma.Visible = True
            base.Enabled = False

            If Not fotogommata.Image Is Nothing Then
                fotogommata.Image.Dispose()
            End If

            bmpCorrente2 = New Bitmap(400, 480)
            g = Graphics.FromImage(bmpCorrente2)
            Using g
                ' The second copy starts from fotoPrimaGomma, the unadjusted image, so that a
                ' later confirmation can store unadjusted pixels with the same erasures.
                g.DrawImage(fotoPrimaGomma.Image, 0, 0, 400, 480)
            End Using
            fotogommata.Image = bmpCorrente2

        End If

    End Sub

    ''' <summary>
    ''' Signature counterpart of GommaFo_CheckedChanged on 360x72 bitmaps. Here drawWidth keeps the
    ''' current value of dimgomfi rather than resetting it.
    ''' </summary>
    Private Sub GommaFI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles GommaFI.CheckedChanged
        If GommaFI.Checked = True Then
            FirmaGomma.Cursor = New Cursor(My.Resources.gomma.Handle)
            bmpCorrentef = New Bitmap(360, 72)
            Dim g As Graphics = Graphics.FromImage(bmpCorrentef)
            Using g
                g.DrawImage(firma2.Image, 0, 0, 360, 72)
            End Using
            FirmaGomma.Image = bmpCorrentef
            drawWidth = CSng(dimgomfi.Value)
            drawColor = Color.White
            PanFirma.BringToFront()
            PanFirma.Visible = True
            base.Enabled = False
            If Not firmagommata.Image Is Nothing Then
                firmagommata.Image.Dispose()
            End If
            bmpCorrentef2 = New Bitmap(360, 72)
            g = Graphics.FromImage(bmpCorrentef2)
            Using g
                g.DrawImage(firmaprimagomma.Image, 0, 0, 360, 72)
            End Using
            firmagommata.Image = bmpCorrentef2

        End If

    End Sub

    ''' <summary>
    ''' Rimette ai valori del designer luminosità, contrasto e gamma: 1 la foto, 2 la firma.
    ''' </summary>
    Private Sub mettidefault(ByVal quale As Integer)
        If quale = 1 Then
            lumFoto.Value = 0 : contrFoto.Value = 20 : GammaFoto.Value = 20
        Else
            LumFirma.Value = 0 : ContrFirma.Value = 20 : GammaFirma.Value = 20
        End If
    End Sub

    ''' <summary>
    ''' Ricalcola dall'immagine non regolata quella con luminosità (-20..20), contrasto e gamma
    ''' (20 = invariato): ogni livello passa per una tabella, con il contrasto attorno a midratio.
    ''' </summary>
    Private Function regolaimmagine(ByVal origine As Image, ByVal lum As Integer, ByVal contr As Integer, ByVal gamma As Integer) As Image
        ' With neutral settings the source itself is returned, not a copy, so callers must not
        ' dispose the result when it is the same object as origine.
        If lum = 0 And contr = 20 And gamma = 20 Then Return origine
        Dim tabella(255) As Byte
        ' Each level is scaled around midratio, shifted by lum/50, clamped to 0..1, then raised to
        ' 20/gamma. E.g. lum 10, contr 20, gamma 20 maps 128 to 128/255 + 0.2, about 0.702, which
        ' gives 179.
        For v As Integer = 0 To 255
            Dim livello As Double = (v / 255 - midratio) * contr / 20 + midratio + lum / 50
            ' The power binds before the multiplication, so 255 scales the gamma-corrected value.
            ' E.g. gamma 40 gives exponent 0.5, which maps 64 to about 128.
            tabella(v) = CByte(255 * Math.Max(0, Math.Min(1, livello)) ^ (20 / gamma))
        Next
        ' Works on a copy so that origine stays the unadjusted source for later slider moves.
        Dim risultato As New Bitmap(origine)
        ' Requesting 32bppArgb gives 4 bytes per pixel in B, G, R, A order, with no row padding.
        Dim dati As Imaging.BitmapData = risultato.LockBits(New Rectangle(0, 0, risultato.Width, risultato.Height), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)
        Dim pixel(dati.Stride * dati.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(dati.Scan0, pixel, 0, pixel.Length)
        For i As Integer = 0 To pixel.Length - 1
            ' Every fourth byte (index mod 4 = 3) is alpha, so transparency is left as it is.
            If i Mod 4 <> 3 Then pixel(i) = tabella(pixel(i))
        Next
        Runtime.InteropServices.Marshal.Copy(pixel, 0, dati.Scan0, pixel.Length)
        risultato.UnlockBits(dati)
        Return risultato
    End Function

    ''' <summary>
    ''' Bound to all three photo sliders: each move recomputes foto2 from the unadjusted foto, so
    ''' adjustments never stack.
    ''' </summary>
    Private Sub regolafoto_Scroll(sender As System.Object, e As System.EventArgs) Handles lumFoto.Scroll, contrFoto.Scroll, GammaFoto.Scroll
        If foto.Image Is Nothing Then Exit Sub
        Dim prima As Image = foto2.Image
        foto2.Image = regolaimmagine(foto.Image, lumFoto.Value, contrFoto.Value, GammaFoto.Value)
        ' The old displayed image is disposed unless it is foto.Image itself, which regolaimmagine
        ' returns when the sliders are neutral.
        If Not prima Is Nothing AndAlso Not prima Is foto.Image Then prima.Dispose()
    End Sub

    Private Sub regolafirma_Scroll(sender As System.Object, e As System.EventArgs) Handles LumFirma.Scroll, ContrFirma.Scroll, GammaFirma.Scroll
        If firma.Image Is Nothing Then Exit Sub
        Dim prima As Image = firma2.Image
        firma2.Image = regolaimmagine(firma.Image, LumFirma.Value, ContrFirma.Value, GammaFirma.Value)
        If Not prima Is Nothing AndAlso Not prima Is firma.Image Then prima.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by both eraser surfaces: releasing any button ends the stroke.
    ''' </summary>
    Private Sub PictGomma_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictGomma.MouseUp, FirmaGomma.MouseUp
        drawOn = False
    End Sub

    Private Sub btnconfgfoto_Click(sender As System.Object, e As System.EventArgs) Handles btnconfgfoto.Click
        ' La foto mostrata prende la copia cancellata e quella non regolata la copia cancellata non
        ' regolata, così i cursori mossi dopo conservano le cancellature.
        foto2.Image = New Bitmap(bmpCorrente)
        foto.Image = New Bitmap(bmpCorrente2)
        ' fotoPrimaGomma now shares the same bitmap as foto, so the next eraser session starts
        ' from the confirmed unadjusted pixels.
        fotoPrimaGomma.Image = foto.Image
        Call Button9_Click(sender, e)
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        PanGomma.Visible = False
        base.Enabled = True
        GommaFo.Checked = False
    End Sub

    ''' <summary>
    ''' Confirms the signature erasures: the adjusted and unadjusted working bitmaps are copied into
    ''' firma2 and firma, then the panel closes through Button2_Click.
    ''' </summary>
    Private Sub btnconfgf_Click(sender As System.Object, e As System.EventArgs) Handles btnconfgf.Click
        firma2.Image = New Bitmap(bmpCorrentef)
        firma.Image = New Bitmap(bmpCorrentef2)
        firmaprimagomma.Image = firma.Image
        Call Button2_Click(sender, e)
    End Sub

    Private Sub PAT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PAT.CheckedChanged, ADR.CheckedChanged
        ' PAT: cornici della firma (0) e della foto patente (1); ADR: la cornice quadrata CQC (2)
        ' prende il posto della 1, e FotoCQC2 quello di foto2.
        Dim patente As Boolean = PAT.Checked
        ' Bound to both PAT and ADR, so one toggle may fire it twice. Every value is derived only
        ' from PAT.Checked, so repeated calls give the same state.
        DragRect(1).RectIsVisible = patente
        DragRect(2).RectIsVisible = Not patente
        foto2.Visible = patente
        FotoCQC2.Visible = Not patente
        checkPat.Visible = patente
        unChekPat.Visible = Not patente
        checkAdr.Visible = Not patente
        unCheckAdr.Visible = patente
        ' The edit panels show only in PAT mode, and only when fotopresa or firmapresa contains
        ' "si".
        PanModFoto.Visible = patente And fotopresa.Text = "si"
        PanModFirma.Visible = patente And firmapresa.Text = "si"
        ' Forces immagine to repaint so the frames that are now visible or hidden are redrawn.
        immagine.Invalidate()
    End Sub

    ''' <summary>
    ''' Setting PAT.Checked runs PAT_CheckedChanged, which swaps the check images.
    ''' </summary>
    Private Sub unChekPat_Click(sender As System.Object, e As System.EventArgs) Handles unChekPat.Click
        PAT.Checked = True
    End Sub

    Private Sub unCheckAdr_Click(sender As System.Object, e As System.EventArgs) Handles unCheckAdr.Click
        ADR.Checked = True
    End Sub

    ''' <summary>
    ''' Disposes the form and then ends the whole application process.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
        End
    End Sub

    ''' <summary>
    ''' Closes the attesa2 overlay and gives input back to base.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        attesa2.Visible = False
        base.Enabled = True
    End Sub
End Class
