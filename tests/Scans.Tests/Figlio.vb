''' <summary>
''' Punto d'ingresso dei processi figli, per i lavori che terminano il programma con End.
''' Senza argomenti fa da setup scaricato: scrive dove si trova nel file SCANS_PROVA_SEGNO.
''' </summary>
Public Module Figlio

    Public Sub Main(ByVal args As String())
        If args.Length = 0 Then
            File.WriteAllText(Environment.GetEnvironmentVariable("SCANS_PROVA_SEGNO"), Reflection.Assembly.GetExecutingAssembly().Location)
            Return
        End If
        Select Case args(0)
            Case "scarica" : Scarica()
            Case "esci" : Esci()
            Case "chiudi" : Chiudi()
        End Select
        ' Il lavoro non ha terminato il programma.
        Environment.Exit(3)
    End Sub

    ''' Come all'avvio: lo splash trova la versione nuova e nell'avviso si preme DOWNLOAD.
    Private Sub Scarica()
        ConDialoghi(Sub()
                        Dim splash As New frmsplash()
                        splash.Show()
                        Attendi(20000)
                    End Sub, Sub(m) Ctl(Of Button)(m, "btndownload").PerformClick())
    End Sub

    Private Sub Esci()
        Dim f As New scansione()
        f.Show()
        Application.DoEvents()
        Ctl(Of Button)(f, "Button1").PerformClick()
    End Sub

    Private Sub Chiudi()
        Dim f As New scansione()
        f.Show()
        Application.DoEvents()
        Sistema(f, &HF060)
    End Sub

    ''' Il comando di sistema (WM_SYSCOMMAND) che il bottone della finestra manda al form.
    Public Sub Sistema(ByVal f As Form, ByVal comando As Integer)
        Dim m As Message = Message.Create(f.Handle, &H112, New IntPtr(comando), IntPtr.Zero)
        f.GetType().GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {m})
    End Sub

End Module
