Imports System.Text

''' L'avvio, l'uscita, la riduzione a icona e il riquadro di attesa.
Public Class AvvioTests

    ''' <summary>
    ''' Program.Main runs on the test thread. A 100 ms timer records each open form's name in order
    ''' of first sight and dismisses the update notice with BtmBack. Once the main form is visible,
    ''' the timer notes whether the splash is still shown and closes the main form, so that Main can
    ''' return.
    ''' </summary>
    <Fact>
    Public Sub Avvio_MostraLoSplash_LAvvisoEDopoIndietroSoloIlFormPrincipale()
        Dim visti As New List(Of String)
        Dim splash As Form = Nothing
        Dim splashAperto As Boolean = True
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not visti.Contains(f.Name) Then visti.Add(f.Name)
                                       If TypeOf f Is frmsplash Then splash = f
                                       If TypeOf f Is msgeca AndAlso f.Visible Then Ctl(Of Button)(f, "BtmBack").PerformClick()
                                       If TypeOf f Is scansione AndAlso f.Visible Then
                                           ' The splash must already have been seen by the time
                                           ' the main form is visible; the expected order is
                                           ' frmsplash, msgeca, scansione.
                                           splashAperto = splash.Visible AndAlso Not splash.IsDisposed
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        Using srv As New Server()
            ' Serving 9.9.9 makes the startup check find a newer version, so msgeca appears.
            srv.File("/scans/file_vers.txt") = Encoding.ASCII.GetBytes("9.9.9")
            timer.Start()
            GetType(scansione).Assembly.GetType("Scans.Program").GetMethod("Main").Invoke(Nothing, Nothing)
            timer.Dispose()
        End Using
        Assert.Equal({"frmsplash", "msgeca", "scansione"}, visti)
        Assert.False(splashAperto)
    End Sub

    <Fact>
    Public Sub Esci_TerminaIlProgramma()
        ' Exit scenarios run in a child process, so that ending the program ends only the child.
        ' Each child must exit with code 0 within AvviaFiglio's 30 s default; a timeout yields -1.
        Assert.Equal(0, AvviaFiglio("esci"))
    End Sub

    <Fact>
    Public Sub BottoneDiChiusura_TerminaIlProgramma()
        Assert.Equal(0, AvviaFiglio("chiudi"))
    End Sub

    <Fact>
    Public Sub Riduci_NascondeGliAltriForm()
        Dim f As New scansione()
        Dim altro As New Form With {.Name = "altro"}
        f.Show()
        altro.Show()
        Try
            ' &HF020 is the Windows minimize system command. The other form must be hidden while
            ' the main form stays undisposed.
            Sistema(f, &HF020)
            Assert.False(altro.Visible)
            Assert.False(f.IsDisposed)
        Finally
            altro.Dispose()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InterrompiAttesa_ChiudeIlRiquadroERidaIlPannello()
        Dim f As New scansione()
        f.Show()
        Try
            Dim attesa As GroupBox = Ctl(Of GroupBox)(f, "attesa2")
            attesa.Visible = True
            Ctl(Of Panel)(f, "base").Enabled = False
            ' Button12 must hide the attesa2 wait box and re-enable the base panel that was
            ' disabled just before.
            Ctl(Of Button)(f, "Button12").PerformClick()
            Assert.False(attesa.Visible)
            Assert.True(Ctl(Of Panel)(f, "base").Enabled)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
