Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the menu images in Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("mlup.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property application_exit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_exit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gnome_graphics() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gnome_graphics"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property redo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("redo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stock_about() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stock_about"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
