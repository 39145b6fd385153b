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
        c.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {arg.GetType()}, Nothing).Invoke(c, New Object() {arg})
    End Sub

    Public Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Return o.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    Public Sub Attendi(ByVal ms As Integer)
        Dim fine As Date = Now.AddMilliseconds(ms)
        Do While Now < fine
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
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Visible AndAlso f.Modal AndAlso Not prima.Contains(f) AndAlso Not visti.Contains(f) Then
                                           visti.Add(f)
                                           gestore(f)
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

    ''' Un'immagine fotografica finta: rumore colorato fitto (il JPEG non la comprime bene)
    ''' con un ovale chiaro grande come un volto e una linea scura come una firma.
    Public Function ImmagineProva(ByVal larghezza As Integer, ByVal altezza As Integer) As String
        Dim percorso As String = Path.Combine(Path.GetTempPath(), "prova_" & Guid.NewGuid().ToString("N") & ".png")
        Dim caso As New Random(7)
        Using bmp As New Bitmap(larghezza, altezza)
            For y As Integer = 0 To altezza - 1
                For x As Integer = 0 To larghezza - 1
                    bmp.SetPixel(x, y, Color.FromArgb(caso.Next(256), caso.Next(256), caso.Next(256)))
                Next
            Next
            Using g As Graphics = Graphics.FromImage(bmp)
                g.FillEllipse(Brushes.Bisque, larghezza \ 6, altezza \ 10, larghezza \ 3, altezza \ 4)
                g.DrawLine(New Pen(Color.Black, 4), larghezza \ 10, altezza * 2 \ 3, larghezza \ 2, altezza * 2 \ 3 + 10)
            End Using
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

End Module
