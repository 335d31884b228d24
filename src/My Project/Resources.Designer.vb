Namespace My.Resources

    ''' <summary>The project's own resources, in My Project/Resources.resx.</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DorreLio.Visibility.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LORVOTOR_Logo_White_Horz() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LORVOTOR_Logo_White_Horz"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Apex_Logo_11_30_17_cmyk_MASTER() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Apex_Logo_11_30_17_cmyk_MASTER"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
