''' Il salvataggio di foto patente, foto CQC e firma in JPEG entro i limiti del portale.
Public Class SalvataggioTests

    ''' Preme il bottone e nel dialogo sceglie il file (Nothing annulla); restituisce il file.
    Private Shared Function Salva(ByVal f As scansione, ByVal bottone As String, ByVal percorso As String) As FileInfo
        ' Any dialog that opens during the click is answered by ScegliFile with percorso. When
        ' percorso is Nothing, the returned FileInfo points to "nessuno", resolved against the
        ' current directory.
        ConDialoghi(Sub() Ctl(Of Button)(f, bottone).PerformClick(), Sub(d) ScegliFile(d, percorso))
        Return New FileInfo(If(percorso, "nessuno"))
    End Function

    Private Shared Function Nuovo(ByVal nome As String) As String
        ' Each call gets its own empty folder with a 32-hex-digit GUID name, so files from
        ' different tests or runs cannot collide.
        Dim cartella As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        Return Path.Combine(cartella, nome)
    End Function

    ''' <summary>
    ''' The file must be strictly smaller than limite (1 to limite-1 bytes), be JPEG and have
    ''' exactly the given size. Using releases the file after reading.
    ''' </summary>
    Private Shared Sub VerificaJpeg(ByVal file As FileInfo, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal limite As Integer)
        Assert.True(file.Exists)
        Assert.InRange(file.Length, 1, limite - 1)
        Using img As Image = Image.FromFile(file.FullName)
            Assert.Equal(Imaging.ImageFormat.Jpeg, img.RawFormat)
            Assert.Equal(New Size(larghezza, altezza), img.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SalvaFoto_Patente_400x480SottoI34900Byte_EAnnullaNonScrive()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            Dim r As RectangleF = Cornice(f, 1)
            Trascina(f, CInt(r.X + 20), CInt(r.Y + 20), CInt(r.X + 20), CInt(r.Y + 40))
            ' Nuovo is used here only for its new empty folder; the file "x" is never created.
            Dim cartella As String = Path.GetDirectoryName(Nuovo("x"))
            Dim corrente As String = Environment.CurrentDirectory
            ' The current directory is switched to the empty folder during the cancelled save, so
            ' any file written by relative path would land there and fail the emptiness check.
            ' Finally restores it even if the save throws.
            Environment.CurrentDirectory = cartella
            Try
                Salva(f, "SaveFoto", Nothing)
            Finally
                Environment.CurrentDirectory = corrente
            End Try
            Assert.Empty(Directory.GetFiles(cartella))

            Dim foto As FileInfo = Salva(f, "SaveFoto", Path.Combine(cartella, "foto.jpg"))
            VerificaJpeg(foto, 400, 480, 34900)
            ' Il ritaglio è dettagliato: a qualità 100 non ci starebbe.
            Dim prova As String = Nuovo("q100.jpg")
            ' The same crop is resized to 400x480 and saved at quality 100; that file must reach
            ' the 34900 limit. This shows the limit is only met because quality was lowered.
            scansione.SaveAsJpeg(prova, scansione.resizex(400, 480, New Bitmap(Ctl(Of PictureBox)(f, "foto2").Image)), 100)
            Assert.True(New FileInfo(prova).Length >= 34900)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SalvaFoto_Cqc_400x400SottoI9999Byte()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            ' Selecting ADR switches the active frame to 2, the CQC one, which must then be saved
            ' square at 400x400.
            Ctl(Of RadioButton)(f, "ADR").Checked = True
            Dim r As RectangleF = Cornice(f, 2)
            Trascina(f, CInt(r.X + 20), CInt(r.Y + 20), CInt(r.X + 20), CInt(r.Y + 40))
            VerificaJpeg(Salva(f, "SaveFoto", Nuovo("cqc.jpg")), 400, 400, 9999)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SalvaFirma_360x72SottoI19900Byte()
        Dim f As scansione = FormConImmagine(1200, 1600)
        Try
            Dim r As RectangleF = Cornice(f, 0)
            ' The signature is saved through Button4 and must be 360x72, under 19900 bytes.
            Trascina(f, CInt(r.X + 20), CInt(r.Y + 10), CInt(r.X + 20), CInt(r.Y + 40))
            VerificaJpeg(Salva(f, "Button4", Nuovo("firma.jpg")), 360, 72, 19900)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
