Namespace My.Resources

    ''' <summary>
    ''' Reads the project's own images from Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DailyPonder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property folder_page() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_page"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property music() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("music"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
