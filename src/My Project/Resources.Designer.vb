'------------------------------------------------------------------------------
' Strongly typed access to My Project\Resources.resx (My.Resources and My.Resources.Resources).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Photo_Pos_Pro_3.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property Accept_Veldaria_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Accept_Veldaria_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Accept_Yoni_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Accept_Yoni_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Home() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_0", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_3", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_5", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineCStyle_6() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineCStyle_6", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_0", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_10() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_10", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_11() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_11", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_12() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_12", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_3", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_5", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_6() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_6", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_7() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_7", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_8() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_8", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineDash_9() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineDash_9", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_0", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_3", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_5", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LineECStyle_6() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LineECStyle_6", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MiscBrush1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiscBrush1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MiscBrush2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiscBrush2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MiscBrush3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiscBrush3", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MiscBrush4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiscBrush4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ReplaceArrow1x40() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ReplaceArrow1x40", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Shape_Arc_Through_3_Points() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shape_Arc_Through_3_Points", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Unlock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Unlock", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property dn__1_() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dn__1_", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property facebook_TopLogo11() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("facebook_TopLogo11", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MainFormIcon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("MainFormIcon", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property PPPHomeScreen() As String
            Get
                Return ResourceManager.GetString("PPPHomeScreen", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
