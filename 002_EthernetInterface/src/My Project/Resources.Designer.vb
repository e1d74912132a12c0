Namespace My.Resources
    ''' <summary>The project's images (Resources.resx), read by frmAbout.</summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Ethernet_Interface.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property icon_128x128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_128x128"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calraro_logo_rgb_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calraro_logo_rgb_small"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
