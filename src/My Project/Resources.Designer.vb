Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images and icons in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BacklinksWarrior.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property bll() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bll", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property donotenter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("donotenter", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bllico() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("bllico", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property redQuestionico() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("redQuestionico", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
