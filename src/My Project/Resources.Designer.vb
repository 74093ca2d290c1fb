Namespace My.Resources
    ''' <summary>
    ''' Resources of the program, read from Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Simulador_Oceanografica.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Logo_correo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_correo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
