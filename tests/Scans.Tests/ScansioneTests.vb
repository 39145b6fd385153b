''' Acquisizione, rotazioni, inclinazioni, cornici e modalità del form principale.
Public Class ScansioneTests

    <Fact>
    Public Sub SelezioneEScansione_PortanoLImmagineNellAnteprima()
        Dim f As scansione = FormConImmagine()
        Try
            ' An empty list means no dialog opened while selecting the scanner.
            Dim messaggi = ConDialoghi(Sub() Ctl(Of Button)(f, "BtmSelectScan").PerformClick(), AddressOf TestoMessaggio)
            Assert.Empty(messaggi)
            Assert.True(Ctl(Of Panel)(f, "base").Enabled)
            Dim anteprima As PictureBox = Ctl(Of PictureBox)(f, "immagine")
            Assert.NotNull(anteprima.Image)
            ' 600x800 nel riquadro conserva le proporzioni 3:4.
            Assert.InRange(Math.Abs(anteprima.Image.Width * 4 - anteprima.Image.Height * 3), 0, 8)
            ' picDest keeps the full-resolution image, while immagine holds a scaled copy.
            Assert.Equal(New Size(600, 800), Ctl(Of PictureBox)(f, "picDest").Image.Size)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SenzaSorgente_SelezioneAvvisa_ELaScansioneLasciaIlFormUsabile()
        ' The variable is set before the form is built and points to a file that does not exist.
        Environment.SetEnvironmentVariable("SCANS_SCANNER_IMAGE", "/nessun/file.png")
        Dim f As New scansione()
        f.Show()
        Try
            Dim testi As New List(Of String)
            ConDialoghi(Sub() Ctl(Of Button)(f, "BtmSelectScan").PerformClick(), Sub(d) testi.Add(TestoMessaggio(d)))
            ' Single requires exactly one message.
            Assert.Contains("Impossibile accedere ai dispositivi", testi.Single())
            ' Scanning with no source must show no dialog, load no preview, and leave the form
            ' enabled with the wait panel hidden.
            Assert.Empty(ConDialoghi(Sub() Ctl(Of Button)(f, "ScansImage").PerformClick(), AddressOf TestoMessaggio))
            Assert.Null(Ctl(Of PictureBox)(f, "immagine").Image)
            Assert.True(Ctl(Of Panel)(f, "base").Enabled)
            Assert.True(Ctl(Of Button)(f, "ScansImage").Enabled)
            Assert.False(Ctl(Of Panel)(f, "ATTESA").Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CaricaFile_MetteLImmagineNellAnteprima_EUnFileNonImmagineDaIlMessaggio()
        Dim f As New scansione()
        f.Show()
        Try
            ConDialoghi(Sub() Ctl(Of Button)(f, "AcqFile").PerformClick(), Sub(d) ScegliFile(d, ImmagineProva(300, 200)))
            Assert.Equal(New Size(300, 200), Ctl(Of PictureBox)(f, "picDest").Image.Size)
            Dim anteprima As Image = Ctl(Of PictureBox)(f, "immagine").Image
            ' A 300x200 image has a 3:2 preview, so |2w - 3h| may be off by at most 6.
            Assert.InRange(Math.Abs(anteprima.Width * 2 - anteprima.Height * 3), 0, 6)

            Dim testo As String = Path.GetTempFileName()
            File.WriteAllText(testo, "non sono un'immagine")
            Dim messaggi As New List(Of String)
            ConDialoghi(Sub() Ctl(Of Button)(f, "AcqFile").PerformClick(),
                        Sub(d) If d.GetType().Name = "DialogForm" Then ScegliFile(d, testo) Else messaggi.Add(TestoMessaggio(d)))
            Assert.Equal("Il file selezionato non sembra una immagine valida.", messaggi.Single())
            ' After the failed load, the preview keeps the same object and the cursor is back to
            ' Arrow.
            Assert.Same(anteprima, Ctl(Of PictureBox)(f, "immagine").Image)
            Assert.Equal(Cursors.Arrow, f.Cursor)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Rotazioni_Di90Gradi_GiranoLImmagineNeiDueVersi()
        Dim f As scansione = FormConImmagine(300, 200)
        Try
            Dim dest As PictureBox = Ctl(Of PictureBox)(f, "picDest")
            ' In alto a sinistra l'immagine è blu; a destra gialla.
            Ctl(Of Button)(f, "RuotaDX").PerformClick()
            ' A clockwise turn makes the 300x200 image 200x300. The blue top-left corner moves to
            ' the top-right, so (150,10) is blue and (150,290) is not.
            Assert.Equal(New Size(200, 300), dest.Image.Size)
            Assert.True(Blu(CType(dest.Image, Bitmap).GetPixel(150, 10)))
            Assert.False(Blu(CType(dest.Image, Bitmap).GetPixel(150, 290)))
            ' RuotaDX subtracts 90 from inclinazione. After two RuotaSx the total is -90 + 90 + 90
            ' = 90, and blue ends up at the bottom-left.
            Assert.Equal(-90, Campo(f, "inclinazione"))
            Ctl(Of Button)(f, "RuotaSx").PerformClick()
            Ctl(Of Button)(f, "RuotaSx").PerformClick()
            Assert.Equal(New Size(200, 300), dest.Image.Size)
            Assert.False(Blu(CType(dest.Image, Bitmap).GetPixel(50, 10)))
            Assert.True(Blu(CType(dest.Image, Bitmap).GetPixel(50, 290)))
            Assert.Equal(90, Campo(f, "inclinazione"))
            ' Both sides are whole numbers compared to 2 decimals, so width * 300 \ height must
            ' give exactly 200. The preview is therefore 2:3 portrait.
            Assert.Equal(200, Ctl(Of PictureBox)(f, "immagine").Image.Width * 300 \ Ctl(Of PictureBox)(f, "immagine").Image.Height, 2)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Inclinazioni_DiUnGrado_SiSommanoSullOriginale()
        Dim f As scansione = FormConImmagine(400, 300)
        Try
            Dim dest As PictureBox = Ctl(Of PictureBox)(f, "picDest")
            Ctl(Of Button)(f, "btnInclsx").PerformClick()
            Ctl(Of Button)(f, "btnInclsx").PerformClick()
            ' Each btnInclsx adds 1 to inclinazione and each btnIncldx subtracts 1.
            Assert.Equal(2, Campo(f, "inclinazione"))
            ' Il riquadro di un 400x300 girato di 2 gradi: 400cos+300sin x 400sin+300cos.
            Assert.InRange(dest.Image.Width, 408, 412)
            Assert.InRange(dest.Image.Height, 312, 316)
            Ctl(Of Button)(f, "btnIncldx").PerformClick()
            Assert.Equal(1, Campo(f, "inclinazione"))
            ' At 1 degree the width is 400*0.9998 + 300*0.0175 ≈ 405.2. Turning the 410-wide image
            ' back by one degree would instead give about 415, outside this range; so the total
            ' angle is always applied to the original.
            Assert.InRange(dest.Image.Width, 403, 407)
            ' Il primo pixel è vuoto: l'immagine girata non copre l'angolo.
            Assert.Equal(0, CType(dest.Image, Bitmap).GetPixel(0, 0).A)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CorniceFoto_TrascinataERidimensionata_IlRitaglioLaSegue()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            Dim foto As PictureBox = Ctl(Of PictureBox)(f, "foto")
            Dim r As RectangleF = Cornice(f, 1)
            Trascina(f, CInt(r.X + 30), CInt(r.Y + 30), CInt(r.X + 30), CInt(r.Y + 60))
            ' Moving the frame by 30 preview pixels must shift its Y by exactly 30.
            Assert.Equal(r.Y + 30, Cornice(f, 1).Y, 0)
            Assert.True(Blu(CType(foto.Image, Bitmap).GetPixel(foto.Image.Width \ 2, foto.Image.Height \ 2)))
            ' With neutral adjustments, foto2 shows the same object as foto.
            Assert.Same(foto.Image, Ctl(Of PictureBox)(f, "foto2").Image)
            Assert.True(Ctl(Of Panel)(f, "PanModFoto").Visible)

            ' A destra, oltre la metà gialla dell'immagine (metà anteprima = 236).
            Trascina(f, CInt(r.X + 30), CInt(r.Y + 60), 330, CInt(r.Y + 60))
            Assert.False(Blu(CType(foto.Image, Bitmap).GetPixel(foto.Image.Width \ 2, foto.Image.Height \ 2)))

            ' L'angolo in basso a destra allarga la cornice 5:6 e il ritaglio con lei.
            r = Cornice(f, 1)
            ' Dragging the corner 30 to the right must add 30 to the width and 36 to the height,
            ' keeping 5:6 (30 * 6 / 5 = 36).
            Trascina(f, CInt(r.Right - 5), CInt(r.Bottom - 5), CInt(r.Right + 25), CInt(r.Bottom - 5))
            Assert.Equal(r.Width + 30, Cornice(f, 1).Width, 0)
            Assert.Equal(r.Height + 36, Cornice(f, 1).Height, 0)
            Dim cofw As Double = CDbl(Campo(f, "cofw"))
            ' The crop is expected to be 3 preview units narrower than the frame, converted to
            ' image pixels by cofw: here (old width + 30 - 3) * cofw.
            Assert.Equal(CInt((r.Width + 27) * cofw), foto.Image.Width)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CorniceFirma_Trascinata_RitagliaLaFirma()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            Dim r As RectangleF = Cornice(f, 0)
            ' Moving the frame does not change its width, so the crop width is still (r.Width - 3)
            ' * cofw. Ending at x 330 puts it over the yellow half.
            Trascina(f, CInt(r.X + 60), CInt(r.Y + 10), 330, CInt(r.Y + 110))
            Dim firma As Image = Ctl(Of PictureBox)(f, "firma2").Image
            Assert.NotNull(firma)
            Assert.Equal(CInt((r.Width - 3) * CDbl(Campo(f, "cofw"))), firma.Width)
            Assert.False(Blu(CType(firma, Bitmap).GetPixel(firma.Width \ 2, firma.Height \ 2)))
            Assert.Equal("si", Ctl(Of Label)(f, "firmapresa").Text)
            Assert.True(Ctl(Of Panel)(f, "PanModFirma").Visible)
            ' L'angolo la allarga 5 volte più in largo che in alto.
            r = Cornice(f, 0)
            ' Dragging the corner 12 downwards must add 60 to the width, since 12 * 5 = 60 keeps
            ' the 5:1 ratio.
            Trascina(f, CInt(r.Right - 5), CInt(r.Bottom - 5), CInt(r.Right - 5), CInt(r.Bottom + 7))
            Assert.Equal(r.Width + 60, Cornice(f, 0).Width, 0)
            Assert.Equal(r.Height + 12, Cornice(f, 0).Height, 0)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ModoAdr_UsaLaCorniceCqc_EUnChekPatTornaAllaPatente()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            ' In the DragRect array, index 1 is the licence frame and index 2 the CQC frame.
            Dim cornici As myRect() = CType(Campo(f, "DragRect"), myRect())
            ' OnClick is raised on the unCheckAdr picture. That click must select ADR, show only
            ' frame 2 and FotoCQC2, and swap the two check pictures.
            Solleva(Ctl(Of PictureBox)(f, "unCheckAdr"), "OnClick", EventArgs.Empty)
            Assert.True(Ctl(Of RadioButton)(f, "ADR").Checked)
            Assert.False(cornici(1).RectIsVisible)
            Assert.True(cornici(2).RectIsVisible)
            Assert.True(Ctl(Of PictureBox)(f, "FotoCQC2").Visible)
            Assert.False(Ctl(Of PictureBox)(f, "foto2").Visible)
            Assert.True(Ctl(Of PictureBox)(f, "checkAdr").Visible)
            Assert.False(Ctl(Of PictureBox)(f, "unCheckAdr").Visible)

            Dim r As RectangleF = cornici(2).Rettangolo
            Trascina(f, CInt(r.X + 30), CInt(r.Y + 30), CInt(r.X + 30), CInt(r.Y + 60))
            Dim cqc As Image = Ctl(Of PictureBox)(f, "FotoCQC2").Image
            Assert.NotNull(cqc)
            ' A crop taken through the CQC frame must be square. In ADR mode the photo adjustment
            ' panel stays hidden.
            Assert.Equal(cqc.Width, cqc.Height)
            Assert.Equal("si", Ctl(Of Label)(f, "cqcpresa").Text)
            Assert.False(Ctl(Of Panel)(f, "PanModFoto").Visible)

            ' Clicking unChekPat must restore PAT, frame 1 and the licence check picture, and hide
            ' the CQC image.
            Solleva(Ctl(Of PictureBox)(f, "unChekPat"), "OnClick", EventArgs.Empty)
            Assert.True(Ctl(Of RadioButton)(f, "PAT").Checked)
            Assert.True(cornici(1).RectIsVisible)
            Assert.False(cornici(2).RectIsVisible)
            Assert.False(Ctl(Of PictureBox)(f, "FotoCQC2").Visible)
            Assert.True(Ctl(Of PictureBox)(f, "checkPat").Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
