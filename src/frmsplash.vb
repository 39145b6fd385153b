Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public NotInheritable Class frmsplash
    Dim fileverifica As String

    Private Sub frmsplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the form is painted, so this wait blocks the UI thread.
        System.Threading.Thread.Sleep(2000)
    End Sub


    Private Sub frmsplash_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim MyWebClient As New WebClient()

        ' Any failure here, such as no network or a bad response, is ignored, so startup goes on
        ' without a notice.
        Try

            Dim URL As New System.Uri(If(System.Configuration.ConfigurationManager.AppSettings("UrlVersione"), "http://www.weltevo.example/scans/file_vers.txt"))
            MyWebClient.OpenRead(URL)
            Dim sr1 As StreamReader
            sr1 = New StreamReader(MyWebClient.OpenRead(URL))
            Dim a1 = sr1.ReadToEnd()
            ' Chiusa, la connessione torna libera per il download dell'aggiornamento.
            sr1.Close()
            Dim b As String
            a1 = Replace(a1, ".", "")
            b = Replace(Application.ProductVersion.ToString, ".", "")
            ' Non-numeric content skips the notice; a value above Int32 range makes CInt throw,
            ' and the Catch swallows it.
            If IsNumeric(a1) Then
                If CInt(a1) > CInt(b) Then
                    msgeca.avviso.Text = "In questo computer risulta installata la versione " + Application.ProductVersion.ToString + " di Scans ed è disponibile una nuova versione." + vbLf
                    msgeca.avviso.Text += "Cliccare sul pulsante 'DOWNLOAD' per procedere con l'aggiornamento, selezionando 'INDIETRO' sarà possibile installare l'aggiornamento successivamente."
                    msgeca.btndownload.Tag = ""
                    msgeca.btndownload.Visible = True
                    msgeca.ShowDialog()
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MyWebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Cancelled = False AndAlso e.Error Is Nothing Then
            Dim sr As New StreamReader(fileverifica)
            Dim line As String = ""
            Dim arr As New ArrayList

            Do
                line = sr.ReadLine()
                If Not (line Is Nothing) Then
                    arr.Add(line)
                End If
            Loop Until line Is Nothing
            sr.Close()
            Dim a1, b As String
            ' Only the first line of the file is compared; an empty file makes Item(0) throw.
            a1 = Replace(arr.Item(0), ".", "")
            b = Replace(Application.ProductVersion.ToString, ".", "")
            If CInt(a1) > CInt(b) Then
                msgeca.avviso.Text = "In questo computer risulta installata la versione " + Application.ProductVersion.ToString + " di Ge.C.A. Future ed è disponibile, per l'aggiornamento, la versione " + arr.Item(0).ToString + " Si raccomanda di scaricare ed installare sempre gli aggiornamenti."
                msgeca.avviso.Text += " Per procedere con l'installazione premere il pulsante 'DOWNLOAD'"
                msgeca.btndownload.Visible = True
                msgeca.ShowDialog()
            End If
        End If
    End Sub


    Private Sub Copyright_Click(sender As Object, e As EventArgs) Handles Copyright.Click

    End Sub
End Class
