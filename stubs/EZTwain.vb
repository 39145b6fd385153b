' STAND-IN: sostituisce la libreria TWAIN EZTwain (una DLL di Windows) che qui non c'è.
' Lo "scanner" è il file immagine indicato dalla variabile d'ambiente SCANS_SCANNER_IMAGE:
' acquisire vuol dire scrivere quell'immagine, in formato BMP, nel file richiesto.
' Senza quel file non c'è alcuna sorgente.
Imports System.IO

Namespace Global.ENTWAIN

    Public Class EZTwain

        Private Shared Function Sorgente() As String
            Return Environment.GetEnvironmentVariable("SCANS_SCANNER_IMAGE")
        End Function

        Private Shared Function SorgentePresente() As Boolean
            Return Not String.IsNullOrEmpty(Sorgente()) AndAlso File.Exists(Sorgente())
        End Function

        ' 1 se la libreria (qui: la sorgente) è disponibile, altrimenti 0.
        Public Shared Function IsAvailable() As Integer
            Return If(SorgentePresente(), 1, 0)
        End Function

        ' C'è una sola sorgente: la selezione riesce quando esiste.
        Public Shared Function SelectImageSource(ByVal hwnd As IntPtr) As Integer
            Return If(SorgentePresente(), 1, 0)
        End Function

        Public Shared Function OpenDefaultSource() As Integer
            Return If(SorgentePresente(), 1, 0)
        End Function

        Public Shared Function CloseSource() As Integer
            Return 1
        End Function

        ' 0 se l'immagine è stata scritta; -2 se la sorgente non si legge, -3 se non è
        ' un'immagine valida, -4 se il file di destinazione non si scrive.
        Public Shared Function AcquireToFilename(ByVal hwnd As IntPtr, ByVal sFile As String) As Integer
            Dim img As Image
            Try
                img = Image.FromStream(New MemoryStream(File.ReadAllBytes(Sorgente())))
            Catch ex As IOException
                Return -2
            Catch ex As UnauthorizedAccessException
                Return -2
            Catch ex As Exception
                Return -3
            End Try
            Try
                img.Save(sFile, Imaging.ImageFormat.Bmp)
            Catch ex As Exception
                Return -4
            Finally
                img.Dispose()
            End Try
            Return 0
        End Function

    End Class

End Namespace
