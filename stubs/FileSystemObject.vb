' STAND-IN: sostituisce l'oggetto COM Scripting.FileSystemObject di Windows, che qui non c'è.
' CreateObject("Scripting.FileSystemObject") lo trova per il suo ProgId; fa il controllo vero.
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject

    Public Function FileExists(ByVal FileSpec As String) As Boolean
        Return System.IO.File.Exists(FileSpec)
    End Function

End Class
