Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Colormodes

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.Colormodes", GetType(Colormodes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Bitmap() As String
            Get
                Return ResourceManager.GetString("Bitmap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CMYK() As String
            Get
                Return ResourceManager.GetString("CMYK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ColorIndexed() As String
            Get
                Return ResourceManager.GetString("ColorIndexed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Grayscale() As String
            Get
                Return ResourceManager.GetString("Grayscale", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HiColor() As String
            Get
                Return ResourceManager.GetString("HiColor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Keep() As String
            Get
                Return ResourceManager.GetString("Keep", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrueColor24() As String
            Get
                Return ResourceManager.GetString("TrueColor24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrueColor32() As String
            Get
                Return ResourceManager.GetString("TrueColor32", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrueColor32wTrans() As String
            Get
                Return ResourceManager.GetString("TrueColor32wTrans", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrueColor48() As String
            Get
                Return ResourceManager.GetString("TrueColor48", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrueColor64wTrans() As String
            Get
                Return ResourceManager.GetString("TrueColor64wTrans", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class EditSaturnationWindow

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.EditSaturnationWindow", GetType(EditSaturnationWindow).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Brightness() As String
            Get
                Return ResourceManager.GetString("Brightness", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Contrast() As String
            Get
                Return ResourceManager.GetString("Contrast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gamma() As String
            Get
                Return ResourceManager.GetString("Gamma", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Saturnation() As String
            Get
                Return ResourceManager.GetString("Saturnation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class EffectsWindow

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.EffectsWindow", GetType(EffectsWindow).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Combo_Bitonal1() As String
            Get
                Return ResourceManager.GetString("Combo_Bitonal1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Bitonal2() As String
            Get
                Return ResourceManager.GetString("Combo_Bitonal2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Blur() As String
            Get
                Return ResourceManager.GetString("Combo_Blur", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_ConnectedContour() As String
            Get
                Return ResourceManager.GetString("Combo_ConnectedContour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Contour() As String
            Get
                Return ResourceManager.GetString("Combo_Contour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Dilate() As String
            Get
                Return ResourceManager.GetString("Combo_Dilate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_EdgeEnhance() As String
            Get
                Return ResourceManager.GetString("Combo_EdgeEnhance", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Emboss() As String
            Get
                Return ResourceManager.GetString("Combo_Emboss", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Engrave() As String
            Get
                Return ResourceManager.GetString("Combo_Engrave", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_EqualizeIntensity() As String
            Get
                Return ResourceManager.GetString("Combo_EqualizeIntensity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Fire() As String
            Get
                Return ResourceManager.GetString("Combo_Fire", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Glas() As String
            Get
                Return ResourceManager.GetString("Combo_Glas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Grayscale() As String
            Get
                Return ResourceManager.GetString("Combo_Grayscale", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_MirrorRounded() As String
            Get
                Return ResourceManager.GetString("Combo_MirrorRounded", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Negative() As String
            Get
                Return ResourceManager.GetString("Combo_Negative", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Pixelize() As String
            Get
                Return ResourceManager.GetString("Combo_Pixelize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Relief() As String
            Get
                Return ResourceManager.GetString("Combo_Relief", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_RGBtoBGR() As String
            Get
                Return ResourceManager.GetString("Combo_RGBtoBGR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_RGBtoBRG() As String
            Get
                Return ResourceManager.GetString("Combo_RGBtoBRG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_RGBtoGBR() As String
            Get
                Return ResourceManager.GetString("Combo_RGBtoGBR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_RGBtoGRB() As String
            Get
                Return ResourceManager.GetString("Combo_RGBtoGRB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_RGBtoRBG() As String
            Get
                Return ResourceManager.GetString("Combo_RGBtoRBG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Scanline() As String
            Get
                Return ResourceManager.GetString("Combo_Scanline", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Sepia() As String
            Get
                Return ResourceManager.GetString("Combo_Sepia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Sharpen() As String
            Get
                Return ResourceManager.GetString("Combo_Sharpen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Sketch() As String
            Get
                Return ResourceManager.GetString("Combo_Sketch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Smooth() As String
            Get
                Return ResourceManager.GetString("Combo_Smooth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Soften() As String
            Get
                Return ResourceManager.GetString("Combo_Soften", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Swirl() As String
            Get
                Return ResourceManager.GetString("Combo_Swirl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Twirl() As String
            Get
                Return ResourceManager.GetString("Combo_Twirl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Combo_Watercolor() As String
            Get
                Return ResourceManager.GetString("Combo_Watercolor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label_ArtEffects() As String
            Get
                Return ResourceManager.GetString("Label_ArtEffects", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label_BlackAndWhite() As String
            Get
                Return ResourceManager.GetString("Label_BlackAndWhite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label_BlurSharpen() As String
            Get
                Return ResourceManager.GetString("Label_BlurSharpen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label_Edges() As String
            Get
                Return ResourceManager.GetString("Label_Edges", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label_SpecialEffects() As String
            Get
                Return ResourceManager.GetString("Label_SpecialEffects", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Lalbel_Colors() As String
            Get
                Return ResourceManager.GetString("Lalbel_Colors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
