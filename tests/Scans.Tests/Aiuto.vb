Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Aiuti dei test: controlli cercati per nome, eventi sollevati come li solleva WinForms,
''' dialoghi modali gestiti mentre sono aperti, immagini di prova e processi figli.
''' </summary>
Public Module Aiuto

    Public Function Ctl(Of T As Control)(ByVal f As Control, ByVal nome As String) As T
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    ''' Chiama il metodo protetto OnXxx del controllo, come fa WinForms.
    Public Sub Solleva(ByVal c As Control, ByVal metodo As String, ByVal arg As EventArgs)
        c.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {arg.GetType()}, Nothing).Invoke(c, New Object() {arg})
    End Sub

    Public Sub Mouse(ByVal c As Control, ByVal evento As String, ByVal bottone As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Solleva(c, "OnMouse" & evento, New MouseEventArgs(bottone, 1, x, y, 0))
    End Sub

    ''' Trascina sull'anteprima da (x0, y0) a (x1, y1) a passi, come la mano.
    Public Sub Trascina(ByVal f As scansione, ByVal x0 As Integer, ByVal y0 As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        Dim anteprima As PictureBox = Ctl(Of PictureBox)(f, "immagine")
        Mouse(anteprima, "Move", MouseButtons.None, x0, y0)
        Mouse(anteprima, "Move", MouseButtons.None, x0, y0)
        Mouse(anteprima, "Down", MouseButtons.Left, x0, y0)
        For i As Integer = 1 To 10
            Mouse(anteprima, "Move", MouseButtons.Left, x0 + (x1 - x0) * i \ 10, y0 + (y1 - y0) * i \ 10)
        Next
        Mouse(anteprima, "Up", MouseButtons.Left, x1, y1)
        Application.DoEvents()
    End Sub

    Public Sub Scorri(ByVal barra As TrackBar, ByVal valore As Integer)
        barra.Value = valore
        Solleva(barra, "OnScroll", EventArgs.Empty)
    End Sub

    Public Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Return o.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    Public Function Cornice(ByVal f As scansione, ByVal i As Integer) As RectangleF
        Return CType(Campo(f, "DragRect"), myRect())(i).Rettangolo
    End Function

    Public Sub Attendi(ByVal ms As Integer, Optional ByVal finoA As Func(Of Boolean) = Nothing)
        Dim fine As Date = Now.AddMilliseconds(ms)
        Do While Now < fine AndAlso (finoA Is Nothing OrElse Not finoA())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Esegue azione; ogni form modale che si apre intanto passa a gestore, che lo chiude.
    ''' Restituisce i form passati a gestore.
    ''' </summary>
    Public Function ConDialoghi(ByVal azione As Action, ByVal gestore As Action(Of Form)) As List(Of Form)
        Dim visti As New List(Of Form)
        Dim prima As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If d.Visible AndAlso d.Modal AndAlso Not prima.Contains(d) AndAlso Not visti.Contains(d) Then
                                           visti.Add(d)
                                           gestore(d)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            azione()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return visti
    End Function

    ''' Nel dialogo dei file di Mono: scrive il nome del file e preme Open o Save; Nothing annulla.
    Public Sub ScegliFile(ByVal d As Form, ByVal percorso As String)
        If percorso IsNot Nothing Then
            Tutti(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = percorso
        End If
        Dim testo As String = If(percorso Is Nothing, "Cancel", "Open Save")
        Tutti(d).OfType(Of Button)().First(Function(b) b.Text <> "" AndAlso testo.Contains(b.Text)).PerformClick()
    End Sub

    ''' Il testo di un MsgBox di Mono, che lo chiude.
    Public Function TestoMessaggio(ByVal d As Form) As String
        Dim testo As String = CStr(Campo(d, "msgbox_text"))
        d.Close()
        Return testo
    End Function

    Private Function Tutti(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Tutti(x)))
    End Function

    ''' Un'immagine di prova: sfumatura con un po' di grana (il JPEG a qualità 100 resta grande),
    ''' metà sinistra blu e metà destra gialla, per vedere dove cade un ritaglio.
    Public Function ImmagineProva(ByVal larghezza As Integer, ByVal altezza As Integer) As String
        Dim percorso As String = Path.Combine(Path.GetTempPath(), "prova_" & Guid.NewGuid().ToString("N") & ".png")
        Dim caso As New Random(7)
        Using bmp As New Bitmap(larghezza, altezza)
            For y As Integer = 0 To altezza - 1
                For x As Integer = 0 To larghezza - 1
                    Dim grana As Integer = caso.Next(-12, 13)
                    Dim v As Integer = 60 + 80 * y \ altezza + grana
                    bmp.SetPixel(x, y, If(x < larghezza \ 2, Color.FromArgb(v \ 3, v \ 3, v + 100), Color.FromArgb(v + 100, v + 100, v \ 3)))
                Next
            Next
            bmp.Save(percorso, Imaging.ImageFormat.Png)
        End Using
        Return percorso
    End Function

    ''' Il form principale come lo costruisce Program.Main, mostrato, con l'immagine acquisita
    ''' dallo scanner sostitutivo.
    Public Function FormConImmagine(Optional ByVal larghezza As Integer = 600, Optional ByVal altezza As Integer = 800) As scansione
        Environment.SetEnvironmentVariable("SCANS_SCANNER_IMAGE", ImmagineProva(larghezza, altezza))
        Dim f As New scansione()
        f.Show()
        Application.DoEvents()
        Ctl(Of Button)(f, "ScansImage").PerformClick()
        Application.DoEvents()
        Return f
    End Function

    Public Function Blu(ByVal c As Color) As Boolean
        Return c.B > c.R + 40
    End Function

    ''' Avvia questo stesso eseguibile come processo figlio sullo scenario dato e ne attende la fine.
    Public Function AvviaFiglio(ByVal scenario As String, Optional ByVal attesaMs As Integer = 30000) As Integer
        Dim info As New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """ " & scenario) With {.UseShellExecute = False}
        Using p As Process = Process.Start(info)
            If Not p.WaitForExit(attesaMs) Then p.Kill() : Return -1
            Return p.ExitCode
        End Using
    End Function

End Module
