Imports System.Text

''' Il controllo della versione all'avvio e il download dell'aggiornamento.
Public Class AggiornamentoTests

    ''' <summary>
    ''' Each row pairs the text served as the version file with whether an update notice is
    ''' expected. Against the running version 1.0.0, "9.9.9" and "1.1" count as newer. "1.0.0",
    ''' "0.9.10", a non-numeric text and no served file must open no dialog.
    ''' </summary>
    <Theory>
    <InlineData("9.9.9", True)>
    <InlineData("1.0.0", False)>
    <InlineData("1.1", True)>
    <InlineData("0.9.10", False)>
    <InlineData("nuova", False)>
    <InlineData(Nothing, False)>
    Public Sub Controllo_SoloUnaVersionePiuNuovaMostraLAvvisoConDownload(ByVal versione As String, ByVal avviso As Boolean)
        Dim srv As New Server()
        ' For the Nothing row no version file is registered and the server is disposed before the
        ' splash starts, so no version text can be served.
        If versione IsNot Nothing Then srv.File("/scans/file_vers.txt") = Encoding.ASCII.GetBytes(versione & vbLf) Else srv.Dispose()
        Dim splash As New frmsplash()
        Try
            Dim testi As New List(Of String)
            ' The splash is shown and the message loop is pumped for 1.5 s. Any modal dialog that
            ' opens in that window goes to the handler, which checks the download button, keeps
            ' the notice text and closes the dialog with BtmBack.
            Dim dialoghi = ConDialoghi(Sub()
                                           splash.Show()
                                           Attendi(1500)
                                       End Sub,
                                       Sub(d)
                                           Assert.True(Ctl(Of Button)(d, "btndownload").Visible)
                                           testi.Add(Ctl(Of Label)(d, "avviso").Text)
                                           Ctl(Of Button)(d, "BtmBack").PerformClick()
                                       End Sub)
            ' The list holds exactly one form only when a notice appeared; an empty list is the
            ' expected outcome for the False rows.
            Assert.Equal(avviso, dialoghi.Count = 1)
            ' The notice must name the running version 1.0.0, which every served version is
            ' compared against.
            If avviso Then Assert.Contains("la versione 1.0.0 di Scans ed è disponibile una nuova versione", testi(0))
        Finally
            splash.Dispose()
            srv.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Download_ScaricaIlSetupEDAvvio()
        ' The served setup.exe is this test assembly's own bytes, so the downloaded copy can be
        ' compared byte for byte.
        Using srv As New Server()
            Dim setup As Byte() = File.ReadAllBytes(Reflection.Assembly.GetExecutingAssembly().Location)
            srv.File("/upd/setup.exe") = setup
            srv.File("/scans/file_vers.txt") = Encoding.ASCII.GetBytes("9.9.9")
            ' GetTempFileName followed by Delete gives a fresh path that does not exist yet. The
            ' child process inherits it through SCANS_PROVA_SEGNO, and the file appearing there is
            ' the signal that the child has finished.
            Dim segno As String = Path.GetTempFileName()
            File.Delete(segno)
            Environment.SetEnvironmentVariable("SCANS_PROVA_SEGNO", segno)
            Assert.Equal(0, AvviaFiglio("scarica"))
            ' Il setup avviato scrive dove si trova: è il file scaricato da msgeca.
            Attendi(10000, Function() File.Exists(segno))
            Dim scaricato As String = File.ReadAllText(segno)
            Assert.EndsWith(".exe", scaricato)
            Assert.StartsWith(Path.GetTempPath(), scaricato)
            Assert.Equal(setup, File.ReadAllBytes(scaricato))
        End Using
    End Sub

    <Fact>
    Public Sub Download_FileMancanteEInterruzione_DannoIlMessaggioELasciamoIlDialogoUsabile()
        ' No setup.exe is registered at first, so the first click must end in the retry message.
        Using srv As New Server()
            Dim m As New msgeca()
            m.Show()
            Dim download As Button = Ctl(Of Button)(m, "btndownload")
            download.Visible = True
            Dim messaggi As New List(Of String)
            ConDialoghi(Sub()
                            download.PerformClick()
                            Attendi(10000, Function() messaggi.Count = 1)
                        End Sub, Sub(d) messaggi.Add(TestoMessaggio(d)))
            Assert.Equal("Si è verificato un errore durante il download dell'aggiornamento. Riprovare.", messaggi(0))
            ' After the failure the wait box is hidden and the base panel is enabled again, so the
            ' same dialog can try the download a second time.
            Assert.False(Ctl(Of GroupBox)(m, "attesa").Visible)
            Assert.True(Ctl(Of Panel)(m, "base").Enabled)

            ' With this entry the download is expected to still be running after one second: the
            ' wait box is visible, and Button2 stops it with the user-interruption message.
            srv.File("/upd/setup.exe") = Nothing
            ConDialoghi(Sub()
                            download.PerformClick()
                            Attendi(1000)
                            Assert.True(Ctl(Of GroupBox)(m, "attesa").Visible)
                            Ctl(Of Button)(m, "Button2").PerformClick()
                            Attendi(10000, Function() messaggi.Count = 2)
                        End Sub, Sub(d) messaggi.Add(TestoMessaggio(d)))
            Assert.Equal("Download interrotto dall'utente.", messaggi(1))
            Assert.False(Ctl(Of GroupBox)(m, "attesa").Visible)

            ' BtmBack closes the dialog and disposes it, as the next assertion checks.
            Ctl(Of Button)(m, "BtmBack").PerformClick()
            Assert.True(m.IsDisposed)
        End Using
    End Sub

End Class
