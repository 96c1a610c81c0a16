' The images that the screens name (My.Resources): blank placeholders, kept in Resources.resx.
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("welvaVik.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Title() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Title", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sTitle() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sTitle", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P02() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P02", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P03", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P04() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P04", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P05() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P05", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P06() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P06", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P07() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P07", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P08() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P08", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P09() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P09", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S02() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S02", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S03", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S04() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S04", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S05() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S05", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S06() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S06", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S07() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S07", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S08() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S08", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S09() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S09", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S10() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S10", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 검사완료1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("검사완료1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _48x48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_48x48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
