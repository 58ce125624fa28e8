Namespace My.Resources

    'Risorse del programma (Resources.resx)
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Scadenziario.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Carica() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Carica"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property knewstuff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("knewstuff"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
