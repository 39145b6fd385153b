''' <summary>
''' Shows the frmsplash splash screen for two seconds, closes it, then runs the scansione form as
''' the application's main window.
''' </summary>
Module Program
    <STAThread()> _
    Public Sub Main()
        Dim splash As New frmsplash
        splash.Show()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(2000)

        ' Close the splash 
        splash.Close()
        System.Windows.Forms.Application.Run(New scansione())
    End Sub

End Module
