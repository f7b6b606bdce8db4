Option Strict On
Option Explicit On

Namespace My.Resources

    '<summary>
    '  A strongly-typed resource class, for looking up the images of Resources.resx.
    '</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("InternetExploder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_5", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_6", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_7", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_8", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_9", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_10", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_12", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_13() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_13", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_14", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_15() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_15", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_17() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_17", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_18() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_18", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_19() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_19", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ani_mogul_21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ani_mogul_21", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property compfile() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("compfile", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fileprint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fileprint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frameprint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("frameprint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stop_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editcopy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editcopy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editcut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editcut", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editpaste() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editpaste", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property winxp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("winxp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view_text() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view_text", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bookmark() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bookmark", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property configure() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("configure", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("back", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property forward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("forward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reload() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reload", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gohome() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gohome", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property favorites() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("favorites", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filesaveas() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filesaveas", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fileopen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fileopen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Favorites_folder() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Favorites_folder", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cache() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cache", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cookie() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cookie", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property X_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("X_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rocket() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rocket", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
