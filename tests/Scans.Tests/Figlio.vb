''' <summary>
''' Punto d'ingresso del processo figlio, per i lavori che terminano il programma con End.
''' </summary>
Public Module Figlio
    Public Sub Main(ByVal args As String())
    End Sub
End Module
