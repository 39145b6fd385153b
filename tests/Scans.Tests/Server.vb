Imports System.Net

''' <summary>
''' Il server degli aggiornamenti dei test, su 127.0.0.1:18765: serve i file del dizionario;
''' un file Nothing risponde lentamente, senza mai finire, finché il server non si ferma.
''' </summary>
Public Class Server
    Implements IDisposable

    ''' <summary>
    ''' The keys are absolute URL paths starting with "/". Each request reads the dictionary on the
    ''' serving thread, so entries must be in place before the request they answer.
    ''' </summary>
    Public ReadOnly File As New Dictionary(Of String, Byte())
    Private ReadOnly ascolto As New HttpListener()

    Public Sub New()
        ' The listener has a fixed prefix, so Start throws if the port is already in use.
        ascolto.Prefixes.Add("http://127.0.0.1:18765/")
        ascolto.Start()
        ' It runs on a background thread, so it never keeps the test process alive.
        Dim t As New Threading.Thread(AddressOf Servi) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Servi()
        Try
            Do
                ' GetContext blocks until a request arrives. Once Dispose closes the listener it
                ' throws, and the outer Catch ends the loop without an error.
                Dim c As HttpListenerContext = ascolto.GetContext()
                Dim dati As Byte() = Nothing
                If Not File.TryGetValue(c.Request.Url.AbsolutePath, dati) Then
                    c.Response.StatusCode = 404
                    c.Response.Close()
                ElseIf dati Is Nothing Then
                    ' The response announces 10,000,000 bytes but sends 1000 every 100 ms, about
                    ' 10 KB per second, so the whole body would take 1000 seconds. The writing
                    ' thread stops when the listener stops, and any write error is swallowed.
                    ' Because it runs on its own thread, other requests keep being served
                    ' meanwhile.
                    c.Response.ContentLength64 = 10000000
                    Dim t As New Threading.Thread(Sub()
                                                      Try
                                                          Do While ascolto.IsListening
                                                              c.Response.OutputStream.Write(New Byte(999) {}, 0, 1000)
                                                              Threading.Thread.Sleep(100)
                                                          Loop
                                                      Catch
                                                      End Try
                                                  End Sub) With {.IsBackground = True}
                    t.Start()
                Else
                    ' A known file is sent whole with its exact length, and the response is closed
                    ' at once.
                    c.Response.ContentLength64 = dati.Length
                    c.Response.OutputStream.Write(dati, 0, dati.Length)
                    c.Response.Close()
                End If
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the listener ends the serving loop and every slow response still being written.
        ascolto.Close()
    End Sub
End Class
