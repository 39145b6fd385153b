''' Le chiamate pubbliche di scansione.
Public Class ChiamateTests

    ''' <summary>
    ''' Each row gives a raw service reply, the single notice expected (Nothing for none) and the
    ''' return value. An empty reply, a fault, a file-busy text, an unreadable text and a rejected
    ''' passafilesResult all give KO. A passafotoResult of "ok;123" comes back as OK;123, with the
    ''' prefix in upper case and no notice.
    ''' </summary>
    <Theory>
    <InlineData("", "I Web Service hanno risposto con un messaggio vuoto.", "KO")>
    <InlineData("<s:Fault><faultstring xml:lang=""it"">Codice fiscale errato</faultstring></s:Fault>", "Codice fiscale errato", "KO")>
    <InlineData("The process cannot access the file because it is being used by another process", "Il server di WelteVo risulta occupato. Riprovare per favore.", "KO")>
    <InlineData("<r><passafotoResult>ok;123</passafotoResult></r>", Nothing, "OK;123")>
    <InlineData("<r><passafilesResult>File rifiutato</passafilesResult></r>", "File rifiutato", "KO")>
    <InlineData("risposta illeggibile", "Si è verificato un errore sconosciuto durante il trasferimiento del file. Riprovare.", "KO")>
    Public Sub Leggitrasmwsfot_MostraIlMotivo_ERestituisceOkOKo(ByVal risposta As String, ByVal avviso As String, ByVal esito As String)
        Dim f As New scansione()
        Try
            Dim avvisi As New List(Of String)
            Dim risultato As String = Nothing
            ' leggitrasmwsfot is called with empty second and third arguments. Each modal notice
            ' is read from its avviso label and closed with BtmBack, so the call can return.
            ConDialoghi(Sub() risultato = f.leggitrasmwsfot(risposta, "", ""),
                        Sub(d)
                            avvisi.Add(Ctl(Of Label)(d, "avviso").Text)
                            Ctl(Of Button)(d, "BtmBack").PerformClick()
                        End Sub)
            Assert.Equal(esito, risultato)
            Assert.Equal(If(avviso Is Nothing, New String() {}, {avviso}), avvisi)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Base64toimg_LeggeUnImmagine_ENienteDaTestoSbagliato()
        Dim f As New scansione()
        Dim png As Byte() = File.ReadAllBytes(ImmagineProva(30, 20))
        Dim testo As String = Convert.ToBase64String(png)
        Assert.Contains("+", testo)
        ' Every '+' in the Base64 text is replaced with a space, yet decoding must still give the
        ' 30x20 image. Text that is not Base64 must give Nothing instead of an exception.
        Dim img As Image = f.base64toimg(testo.Replace("+", " "))
        Assert.Equal(New Size(30, 20), img.Size)
        Assert.Null(f.base64toimg("non è base64!"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ResizexESaveAsJpeg_ScrivonoIlJpegAllaMisura_EQualitaFuoriScalaEVietata()
        Dim sorgente As New Bitmap(Image.FromFile(ImmagineProva(100, 80)))
        ' resizex must return exactly 50x30 at 300 dpi and dispose the source bitmap, which is why
        ' reading the source's Width afterwards throws ArgumentException.
        Dim img As Image = scansione.resizex(50, 30, sorgente)
        Assert.Equal(New Size(50, 30), img.Size)
        Assert.Equal(300, img.HorizontalResolution, 0)
        Assert.Throws(Of ArgumentException)(Function() sorgente.Width)
        Dim percorso As String = Path.GetTempFileName()
        scansione.SaveAsJpeg(percorso, img, 50)
        Assert.Equal(50, scansione.getWidth(percorso))
        Assert.Equal(30, scansione.getHeight(percorso))
        Dim piccolo As Long = New FileInfo(percorso).Length
        ' The same image saved at quality 100 must be larger than at 50; quality 101 or -1 must
        ' throw ArgumentOutOfRangeException.
        scansione.SaveAsJpeg(percorso, img, 100)
        Assert.True(New FileInfo(percorso).Length > piccolo)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() scansione.SaveAsJpeg(percorso, img, 101))
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() scansione.SaveAsJpeg(percorso, img, -1))
    End Sub

    <Fact>
    Public Sub CreateTemporaryFileEFileExist_CreanoEVedonoIlFile()
        Dim f As New scansione()
        ' CreateTemporaryFile returns a path under the temp folder whose file already exists;
        ' FileExist turns False once the file is deleted.
        Dim nome As String = f.CreateTemporaryFile()
        Assert.StartsWith(Path.GetTempPath(), nome)
        Assert.True(f.FileExist(nome))
        File.Delete(nome)
        Assert.False(f.FileExist(nome))
        f.Dispose()
    End Sub

End Class
