'------------------------------------------------------------------------------
' Risorse del progetto: immagini e icona usate da scansione (segnaposto vuoti).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Scans.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _exit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_exit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checked() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checked"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uncheked() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uncheked"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gomma() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("gomma"), System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
