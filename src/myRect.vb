''' <summary>
''' Una cornice di ritaglio sull'anteprima: il rettangolo, il colore con cui si disegna e se è
''' visibile. È una classe, così DragRect(i).Rettangolo si sposta e si ridimensiona sul posto.
''' </summary>
Public Class myRect
    Public Rettangolo As RectangleF
    Public Colore As Color
    Public RectIsVisible As Boolean

    Public Sub New(ByVal rettangolo As RectangleF, ByVal colore As Color, ByVal visibile As Boolean)
        Me.Rettangolo = rettangolo
        Me.Colore = colore
        Me.RectIsVisible = visibile
    End Sub
End Class
