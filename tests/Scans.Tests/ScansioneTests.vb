Public Class ScansioneTests

    <Fact>
    Public Sub Scansione_PortaLImmagineNellAnteprima()
        Dim f As scansione = FormConImmagine()
        Try
            Dim anteprima As PictureBox = Ctl(Of PictureBox)(f, "immagine")
            Assert.NotNull(anteprima.Image)
            ' 600x800 in un riquadro 425x585 (scalato) conserva le proporzioni 3:4.
            Assert.InRange(Math.Abs(anteprima.Image.Width * 4 - anteprima.Image.Height * 3), 0, 8)
            Assert.Equal(600, Ctl(Of PictureBox)(f, "picDest").Image.Width)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
