Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in ACSVResouces.resx.
    ''' </summary>
    Friend Module ACSVResouces

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("ACSVResouces", GetType(ACSVResouces).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AllCars() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AllCars"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoPreview_64x64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoPreview_64x64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoPreview_128x72() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoPreview_128x72"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
