Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ExifDialog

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.ExifDialog", GetType(ExifDialog).Assembly)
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
        '''  Looks up a localized string similar to Exif group.
        '''</summary>
        Friend Shared ReadOnly Property ListExifGroup() As String
            Get
                Return ResourceManager.GetString("ListExifGroup", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image tag.
        '''</summary>
        Friend Shared ReadOnly Property ListExifImagetag() As String
            Get
                Return ResourceManager.GetString("ListExifImagetag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Items.
        '''</summary>
        Friend Shared ReadOnly Property ListExifItemsCount() As String
            Get
                Return ResourceManager.GetString("ListExifItemsCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Length.
        '''</summary>
        Friend Shared ReadOnly Property ListExifTagLength() As String
            Get
                Return ResourceManager.GetString("ListExifTagLength", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tag group.
        '''</summary>
        Friend Shared ReadOnly Property ListExifTaggroup() As String
            Get
                Return ResourceManager.GetString("ListExifTaggroup", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
