''' Luminosità, contrasto e gamma di foto e firma, e la gomma di ciascuna.
Public Class RegolazioniTests

    ''' <summary>
    ''' Sums the red, green and blue of one pixel, from 0 to 765. The first term is converted with
    ''' CInt so the addition is done in Integer and cannot overflow a Byte. The cast throws if the
    ''' image is not a Bitmap.
    ''' </summary>
    Private Shared Function Somma(ByVal img As Image, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim c As Color = CType(img, Bitmap).GetPixel(x, y)
        Return CInt(c.R) + c.G + c.B
    End Function

    ''' <summary>
    ''' Collects the points that are exactly opaque white, because ToArgb also compares alpha. It
    ''' samples only even x and even y, so on a 360x72 image it looks at no more than 180 x 36 =
    ''' 6480 points. A white pixel at odd coordinates is missed, and an empty list only means no
    ''' sampled point was white.
    ''' </summary>
    Private Shared Function Bianchi(ByVal img As Image) As List(Of Point)
        Dim bmp As Bitmap = CType(img, Bitmap)
        Dim punti As New List(Of Point)
        For y As Integer = 0 To bmp.Height - 1 Step 2
            For x As Integer = 0 To bmp.Width - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() = Color.White.ToArgb() Then punti.Add(New Point(x, y))
            Next
        Next
        Return punti
    End Function

    ''' Il form con la foto (cornice 1) e la firma (cornice 0) ritagliate.
    Private Shared Function Ritagliato() As scansione
        ' Starts from a 600x800 image. It drags frame 1 down by 20 and frame 0 down by 30, each
        ' time grabbing from a point inside the frame, so both foto and firma hold a crop before
        ' any slider or eraser is used.
        Dim f As scansione = FormConImmagine(600, 800)
        Dim r As RectangleF = Cornice(f, 1)
        Trascina(f, CInt(r.X + 20), CInt(r.Y + 20), CInt(r.X + 20), CInt(r.Y + 40))
        r = Cornice(f, 0)
        Trascina(f, CInt(r.X + 20), CInt(r.Y + 10), CInt(r.X + 20), CInt(r.Y + 40))
        Return f
    End Function

    <Fact>
    Public Sub RegolazioniFoto_CambianoLaFotoMostrata_ETornanoAllOriginale()
        Dim f As scansione = Ritagliato()
        Try
            Dim foto As PictureBox = Ctl(Of PictureBox)(f, "foto")
            Dim foto2 As PictureBox = Ctl(Of PictureBox)(f, "foto2")
            Dim originale As Image = foto.Image
            ' The pixel at the centre of the unadjusted crop is the reference for every comparison
            ' below.
            Dim x As Integer = originale.Width \ 2, y As Integer = originale.Height \ 2
            Dim c0 As Color = CType(originale, Bitmap).GetPixel(x, y)

            ' Brightness 10 must raise the channel sum by more than 100, which is on average over
            ' 33 per channel.
            Scorri(Ctl(Of TrackBar)(f, "lumFoto"), 10)
            Assert.True(Somma(foto2.Image, x, y) > Somma(originale, x, y) + 100)
            ' Brightness goes back to 0 before contrast is moved, so each effect is measured
            ' alone.
            Scorri(Ctl(Of TrackBar)(f, "lumFoto"), 0)
            Scorri(Ctl(Of TrackBar)(f, "contrFoto"), 40)
            ' Il blu (alto) sale, il rosso (basso) scende.
            Dim c As Color = CType(foto2.Image, Bitmap).GetPixel(x, y)
            Assert.True(c.B > c0.B AndAlso c.R < c0.R)
            ' The test treats 20 as neutral for contrast and gamma: with brightness 0 and both at
            ' 20, the pixel must equal c0 again.
            Scorri(Ctl(Of TrackBar)(f, "contrFoto"), 20)
            Scorri(Ctl(Of TrackBar)(f, "GammaFoto"), 60)
            Assert.NotEqual(Somma(originale, x, y), Somma(foto2.Image, x, y))
            Scorri(Ctl(Of TrackBar)(f, "GammaFoto"), 20)
            Assert.Equal(c0, CType(foto2.Image, Bitmap).GetPixel(x, y))
            ' The adjustments change only foto2; foto must keep the very same Image object.
            Assert.Same(originale, foto.Image)

            ' Un nuovo ritaglio riparte dai valori del designer.
            Scorri(Ctl(Of TrackBar)(f, "lumFoto"), 10)
            ' A second drag of 10 makes a new crop, after which lumFoto must be back at 0 even
            ' though it was left at 10.
            Dim r As RectangleF = Cornice(f, 1)
            Trascina(f, CInt(r.X + 20), CInt(r.Y + 20), CInt(r.X + 20), CInt(r.Y + 30))
            Assert.Equal(0, Ctl(Of TrackBar)(f, "lumFoto").Value)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RegolazioniFirma_CambianoLaFirmaMostrata_ETornanoAllOriginale()
        Dim f As scansione = Ritagliato()
        Try
            Dim firma As Image = Ctl(Of PictureBox)(f, "firma").Image
            Dim firma2 As PictureBox = Ctl(Of PictureBox)(f, "firma2")
            ' Brightness -10 must lower the sum at (10,10) by more than 60.
            Scorri(Ctl(Of TrackBar)(f, "LumFirma"), -10)
            Assert.True(Somma(firma2.Image, 10, 10) < Somma(firma, 10, 10) - 60)
            Dim scura As Integer = Somma(firma2.Image, 10, 10)
            ' Gamma 40 is checked against the darkened value, so it must lighten the image that
            ' already carries the brightness change.
            Scorri(Ctl(Of TrackBar)(f, "GammaFirma"), 40)
            Assert.True(Somma(firma2.Image, 10, 10) > scura)
            Scorri(Ctl(Of TrackBar)(f, "ContrFirma"), 30)
            ' Contrast must not change the size of the signature.
            Assert.Equal(New Size(firma.Width, firma.Height), firma2.Image.Size)
            ' With all three sliders at their neutral values (0, 20, 20), firma2 must show the
            ' original firma object itself, not an equal copy.
            Scorri(Ctl(Of TrackBar)(f, "LumFirma"), 0)
            Scorri(Ctl(Of TrackBar)(f, "GammaFirma"), 20)
            Scorri(Ctl(Of TrackBar)(f, "ContrFirma"), 20)
            Assert.Same(firma, firma2.Image)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' Apre la gomma, cancella un tratto e preme il bottone dato.
    Private Shared Sub Cancella(ByVal f As scansione, ByVal gomma As String, ByVal tavola As String, ByVal bottone As String)
        ' Checking the eraser box must disable the base panel; DoEvents lets the form process the
        ' change before it is asserted.
        Ctl(Of CheckBox)(f, gomma).Checked = True
        Application.DoEvents()
        Assert.False(Ctl(Of Panel)(f, "base").Enabled)
        Dim pg As PictureBox = Ctl(Of PictureBox)(f, tavola)
        ' The stroke goes from x 60 to 90 on row 20 with the left button. The final move to 150 is
        ' made with no button, after the button is released.
        Mouse(pg, "Down", MouseButtons.Left, 60, 20)
        Mouse(pg, "Move", MouseButtons.Left, 90, 20)
        Mouse(pg, "Up", MouseButtons.Left, 90, 20)
        Mouse(pg, "Move", MouseButtons.None, 150, 20)
        ' After the stroke, the drawing surface must contain sampled pure white.
        Assert.NotEmpty(Bianchi(pg.Image))
        ' Both the cancel and the confirm buttons must re-enable base and uncheck the eraser box.
        Ctl(Of Button)(f, bottone).PerformClick()
        Assert.True(Ctl(Of Panel)(f, "base").Enabled)
        Assert.False(Ctl(Of CheckBox)(f, gomma).Checked)
    End Sub

    <Fact>
    Public Sub GommaFoto_AnnullaLasciaLaFoto_ConfermaTieneLeCancellature()
        Dim f As scansione = Ritagliato()
        Try
            Dim foto2 As PictureBox = Ctl(Of PictureBox)(f, "foto2")
            Dim prima As Image = foto2.Image
            ' Button9 cancels: foto2 must keep the same object and the eraser panel must close.
            Cancella(f, "GommaFo", "PictGomma", "Button9")
            Assert.Same(prima, foto2.Image)
            Assert.False(Ctl(Of Panel)(f, "PanGomma").Visible)

            ' btnconfgfoto confirms: the white must reach both foto2 and the unadjusted foto.
            Cancella(f, "GommaFo", "PictGomma", "btnconfgfoto")
            Assert.False(Ctl(Of Panel)(f, "PanGomma").Visible)
            Dim cancellati As List(Of Point) = Bianchi(foto2.Image)
            Assert.NotEmpty(cancellati)
            Assert.NotEmpty(Bianchi(Ctl(Of PictureBox)(f, "foto").Image))
            ' Più scuro: le parti cancellate restano uniformi, grigie.
            Scorri(Ctl(Of TrackBar)(f, "lumFoto"), -20)
            ' The first erased point found before darkening is read again after brightness -20. It
            ' must be an even grey below 200, so the erased areas go through the adjustment like
            ' the rest of the photo.
            Dim c As Color = CType(foto2.Image, Bitmap).GetPixel(cancellati(0).X, cancellati(0).Y)
            Assert.True(c.R = c.G AndAlso c.G = c.B AndAlso c.R < 200)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GommaFirma_AnnullaLasciaLaFirma_ConfermaTieneLeCancellature()
        Dim f As scansione = Ritagliato()
        Try
            Dim firma2 As PictureBox = Ctl(Of PictureBox)(f, "firma2")
            Dim prima As Image = firma2.Image
            ' Button2 cancels the signature eraser and btnconfgf confirms it, mirroring the photo
            ' test.
            Cancella(f, "GommaFI", "FirmaGomma", "Button2")
            Assert.Same(prima, firma2.Image)
            Assert.False(Ctl(Of Panel)(f, "PanFirma").Visible)

            Cancella(f, "GommaFI", "FirmaGomma", "btnconfgf")
            Assert.False(Ctl(Of Panel)(f, "PanFirma").Visible)
            ' After confirming, the signature must be 360x72.
            Assert.Equal(New Size(360, 72), firma2.Image.Size)
            Assert.NotEmpty(Bianchi(firma2.Image))
            Scorri(Ctl(Of TrackBar)(f, "LumFirma"), -20)
            ' At brightness -20, no sampled pixel of firma2 stays pure white, while the unadjusted
            ' firma keeps the erased white.
            Assert.Empty(Bianchi(firma2.Image))
            Assert.NotEmpty(Bianchi(Ctl(Of PictureBox)(f, "firma").Image))
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
