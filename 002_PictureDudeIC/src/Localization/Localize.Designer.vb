Option Strict On
Option Explicit On


Namespace Localization

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Localize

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.Localize", GetType(Localize).Assembly)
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

        '''<summary>
        '''  Looks up a localized string similar to 0123456789.,.
        '''</summary>
        Friend Shared ReadOnly Property ControlsValuesTextboxNumeric() As String
            Get
                Return ResourceManager.GetString("ControlsValuesTextboxNumeric", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pixel/cm.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsCentimeter() As String
            Get
                Return ResourceManager.GetString("GlobalsCentimeter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to cm.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsCm() As String
            Get
                Return ResourceManager.GetString("GlobalsCm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zoll.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsInch() As String
            Get
                Return ResourceManager.GetString("GlobalsInch", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pixel/Zoll.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsInches() As String
            Get
                Return ResourceManager.GetString("GlobalsInches", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to mm.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsmM() As String
            Get
                Return ResourceManager.GetString("GlobalsmM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pixel.
        '''</summary>
        Friend Shared ReadOnly Property GlobalsPixel() As String
            Get
                Return ResourceManager.GetString("GlobalsPixel", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
