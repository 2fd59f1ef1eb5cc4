Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Typed access to the images in My Project\Resources.resx (blank placeholders where the art is
    ''' missing). Being a Module, its members are reached both as My.Resources.X and as
    ''' My.Resources.Resources.X.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TelsaZo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Ribbon_Exit_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ribbon_Exit_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Trash_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Trash_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_clear_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_clear_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ribbon_New_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ribbon_New_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ribbon_Save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ribbon_Save_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ribbon_Exit_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ribbon_Exit_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ribbon_Open_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ribbon_Open_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Side() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Side"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property token_32_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("token_32_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_icon32_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_icon32_32"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
