' A splash form that checks for a newer program version after it appears and offers the update
' through the msgeca dialog. Load pauses before the form is displayed. Shown then downloads a
' remote version string and compares it with Application.ProductVersion. When the remote version
' is greater, it fills msgeca's text and shows its download button. Any failure in that check is
' swallowed, so startup continues without a notice. A second handler runs the same comparison on
' the first line of the local file named by fileverifica, once an asynchronous download completes.
Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public NotInheritable Class frmsplash
    Dim fileverifica As String

    Private Sub frmsplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs before the form is first painted, so the splash stays hidden for these two
        ' seconds, and the blocked UI thread also delays Shown.
        System.Threading.Thread.Sleep(2000)
    End Sub


    Private Sub frmsplash_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim MyWebClient As New WebClient()
        Dim sr1 As StreamReader = Nothing

        Try

            ' If returns the fallback address when the UrlVersione key is absent from the config.
            Dim URL As New System.Uri(If(System.Configuration.ConfigurationManager.AppSettings("UrlVersione"), "http://www.weltevo.example/scans/file_vers.txt"))
            Dim flusso As Stream = MyWebClient.OpenRead(URL)
            sr1 = New StreamReader(flusso)
            Dim a1 = sr1.ReadToEnd()
            ' Chiusa, la connessione torna libera per il download dell'aggiornamento.
            sr1.Close()
            Dim b As String
            a1 = a1.Trim()
            b = Application.ProductVersion
            ' Content that is not a dotted number skips the notice; a part above Int32 range makes
            ' Version throw, and the Catch swallows it. Versions compare part by part.
            If IsNumeric(Replace(a1, ".", "")) Then
                If New Version(a1) > New Version(b) Then
                    msgeca.avviso.Text = "In questo computer risulta installata la versione " + Application.ProductVersion + " di Scans ed è disponibile una nuova versione." + vbLf
                    msgeca.avviso.Text += "Cliccare sul pulsante 'DOWNLOAD' per procedere con l'aggiornamento, selezionando 'INDIETRO' sarà possibile installare l'aggiornamento successivamente."
                    msgeca.btndownload.Tag = ""
                    msgeca.btndownload.Visible = True
                    msgeca.ShowDialog()
                End If
            End If
        Catch ex As Exception
        Finally
            ' This closes the reader when an exception skipped the Close inside the Try.
            If Not sr1 Is Nothing Then sr1.Close()
            MyWebClient.Dispose()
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
            ' Only the first line is compared; for an empty file arr stays empty and Item(0)
            ' throws.
            a1 = arr.Item(0)
            b = Application.ProductVersion
            If New Version(a1) > New Version(b) Then
                msgeca.avviso.Text = "In questo computer risulta installata la versione " + Application.ProductVersion + " di Ge.C.A. Future ed è disponibile, per l'aggiornamento, la versione " + arr.Item(0).ToString + " Si raccomanda di scaricare ed installare sempre gli aggiornamenti."
                msgeca.avviso.Text += " Per procedere con l'installazione premere il pulsante 'DOWNLOAD'"
                msgeca.btndownload.Visible = True
                msgeca.ShowDialog()
            End If
        End If
    End Sub


    Private Sub Copyright_Click(sender As Object, e As EventArgs) Handles Copyright.Click

    End Sub
End Class
