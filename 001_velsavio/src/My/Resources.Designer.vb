Namespace My.Resources

    ''' <summary>
    ''' The part's own resources (My/Resources.resx): blank placeholder images.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("velsavio.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property deselected() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("deselected"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Selected_Calender() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Selected_Calender"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property New_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("New_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Folder_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Folder_16x16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
