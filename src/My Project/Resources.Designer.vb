Namespace My.Resources

    'Strongly typed access to the pictures in My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("myDiary.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property classic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("classic"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property classic_fc2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("classic_fc2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property carebears() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("carebears"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cutepug() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cutepug"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bubblegum() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bubblegum"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property notepad() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("notepad"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
