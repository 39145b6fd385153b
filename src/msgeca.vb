''' <summary>
''' Downloads an update installer in the background and starts it with elevation. btndownload_Click
''' disables the base panel, shows attesa and downloads into a temporary .exe path kept in
''' fileaggiorna. Progress events drive prgProgress, and Button2 can cancel the download. The
''' completion handler reports a cancel or an error; on success it launches the installer and ends
''' the application, and btnInstalla stays available if the launch fails.
''' </summary>
Public Class msgeca
    Private fileaggiorna As String
    Dim MyWebClient As New System.Net.WebClient
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' GetTempFileName already creates an empty, uniquely named .tmp file; the FileStream opened
    ''' with Create reopens and truncates it, and only the path is returned.
    ''' </summary>
    Function CreateTemporaryFile(Optional ByVal PrefixStr As String = "sca") As String
        Dim FileName As String = System.IO.Path.GetTempFileName()
        Dim TemporaryStream As New System.IO.FileStream(FileName, _
        System.IO.FileMode.Create)
        TemporaryStream.Close()
        Return FileName
    End Function
    Private Sub btndownload_Click(sender As Object, e As EventArgs) Handles btndownload.Click

        Me.base.Enabled = False
        attesa.BringToFront()
        attesa.Visible = True
        MyWebClient = New System.Net.WebClient
        fileaggiorna = CreateTemporaryFile("sca")
        ' Swaps the last three characters for exe so the shell will run the file, e.g. tmp1A2B.tmp
        ' becomes tmp1A2B.exe; the download writes to this new path.
        fileaggiorna = fileaggiorna.Substring(0, fileaggiorna.Length - 3) & "exe"
        AddHandler MyWebClient.DownloadFileCompleted, AddressOf MyWebClient_DownloadFileCompleted
        AddHandler MyWebClient.DownloadProgressChanged, AddressOf MyWebClient_DownloadProgressChanged

        Try
            ' The address is read from the UrlAggiornamento app setting, and the built-in address
            ' is used when that setting is absent.
            Dim uri As New Uri(If(System.Configuration.ConfigurationManager.AppSettings("UrlAggiornamento"), "https://updates.example/GecaFuture/update/onlinefiles/setup.exe"))
            MyWebClient.DownloadFileAsync(uri, fileaggiorna)
        Catch ex As Exception
            MessageBox.Show("Si è verificato un errore durante il download dell'aggiornamento. Riprovare.", "Errore Download", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' Avviato il download, il pannello torna attivo solo alla sua fine.
            Me.base.Enabled = True
        End Try

    End Sub
    Private Sub MyWebClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Cancelled is tested before Error so that a user cancel gets its own message instead of
        ' the generic failure message.
        If e.Cancelled = True Then
            Me.base.Enabled = True
            attesa.Visible = False
            MessageBox.Show("Download interrotto dall'utente.", "Download Aggiornamento Ge.C.A. Future", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        ElseIf e.Error IsNot Nothing Then
            Me.base.Enabled = True
            attesa.Visible = False
            MessageBox.Show("Si è verificato un errore durante il download dell'aggiornamento. Riprovare.", "Download Aggiornamento Ge.C.A. Future", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Else
            Try
                ' btnInstalla is revealed before the launch so that, if Start throws, the user can
                ' retry from the file already downloaded.
                btndownload.Visible = False
                btnInstalla.Visible = True
                Dim processoExe As New Process()
                Dim infoProcessoExe As New ProcessStartInfo()

                infoProcessoExe.FileName = fileaggiorna
                ' The runas verb asks Windows for elevation and requires UseShellExecute; if the
                ' user declines the prompt, Start throws and the Catch shows the message.
                infoProcessoExe.Verb = "runas"
                infoProcessoExe.UseShellExecute = True
                processoExe.StartInfo = infoProcessoExe
                processoExe.Start()
                End
            Catch
                MessageBox.Show("Impossibile avviare l'installazione dell'aggiornamento.", "Errore Installazione", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try


        End If
        ' Reached after a cancel, an error or a failed launch, because a successful launch ends
        ' the application first; each new click builds a fresh WebClient.
        Me.base.Enabled = True
        attesa.Visible = False
        RemoveHandler MyWebClient.DownloadFileCompleted, AddressOf MyWebClient_DownloadFileCompleted
        RemoveHandler MyWebClient.DownloadProgressChanged, AddressOf MyWebClient_DownloadProgressChanged
        prgProgress.Value = 0
        MyWebClient.Dispose()


    End Sub
    Private Sub MyWebClient_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        'Aggiorna lo stato
        On Error Resume Next
        prgProgress.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' Cancelling raises MyWebClient_DownloadFileCompleted with Cancelled set, and that handler
    ''' re-enables the panel.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ''interrompe Il download
        MyWebClient.CancelAsync()
    End Sub
    Private Sub btnInstalla_Click(sender As Object, e As EventArgs) Handles btnInstalla.Click
        Try
            Dim processoExe As New Process()
            Dim infoProcessoExe As New ProcessStartInfo()

            ' Reuses the path saved by btndownload_Click, since this button only becomes visible
            ' once a download has completed.
            infoProcessoExe.FileName = fileaggiorna
            infoProcessoExe.Verb = "runas"
            infoProcessoExe.UseShellExecute = True
            processoExe.StartInfo = infoProcessoExe
            processoExe.Start()
            End
        Catch
            MessageBox.Show("Impossibile avviare l'installazione dell'aggiornamento.", "Errore Installazione", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try


    End Sub
    Private Sub BtmBack_Click(sender As Object, e As EventArgs) Handles BtmBack.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
