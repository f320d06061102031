Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class WatermarkWindow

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.WatermarkWindow", GetType(WatermarkWindow).Assembly)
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
        '''  Looks up a localized string similar to Font:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Font() As String
            Get
                Return ResourceManager.GetString("Label_Font", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Font Color:.
        '''</summary>
        Friend Shared ReadOnly Property Label_FontColor() As String
            Get
                Return ResourceManager.GetString("Label_FontColor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Fontsize:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Fontsize() As String
            Get
                Return ResourceManager.GetString("Label_Fontsize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Opacity:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Opacity() As String
            Get
                Return ResourceManager.GetString("Label_Opacity", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Position:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Position() As String
            Get
                Return ResourceManager.GetString("Label_Position", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preview:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Preview() As String
            Get
                Return ResourceManager.GetString("Label_Preview", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Text:.
        '''</summary>
        Friend Shared ReadOnly Property Label_Text() As String
            Get
                Return ResourceManager.GetString("Label_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Watermark.
        '''</summary>
        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
