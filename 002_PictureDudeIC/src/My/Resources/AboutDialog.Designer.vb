Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class AboutDialog
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.AboutDialog", GetType(AboutDialog).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to PictureDude - effective picture resizing and viewing.
        '''</summary>
        Friend Shared ReadOnly Property AboutPictureDude() As String
            Get
                Return ResourceManager.GetString("AboutPictureDude", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string holding the purchase address.
        '''</summary>
        Friend Shared ReadOnly Property BuyURL() As String
            Get
                Return ResourceManager.GetString("BuyURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Your licence is validly registered to {0}.
        '''</summary>
        Friend Shared ReadOnly Property CopyLicenced() As String
            Get
                Return ResourceManager.GetString("CopyLicenced", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Register PictureDude Copy.
        '''</summary>
        Friend Shared ReadOnly Property CopyNotLicenced() As String
            Get
                Return ResourceManager.GetString("CopyNotLicenced", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string holding the copyright notice.
        '''</summary>
        Friend Shared ReadOnly Property CopyrightInfo() As String
            Get
                Return ResourceManager.GetString("CopyrightInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Licence Key.
        '''</summary>
        Friend Shared ReadOnly Property LicenceKey() As String
            Get
                Return ResourceManager.GetString("LicenceKey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to PictureDude Licence Key.
        '''</summary>
        Friend Shared ReadOnly Property LicenseKey() As String
            Get
                Return ResourceManager.GetString("LicenseKey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to v1.0.3.149, Profile.
        '''</summary>
        Friend Shared ReadOnly Property PictureDudeVersion() As String
            Get
                Return ResourceManager.GetString("PictureDudeVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string holding the purchase hint.
        '''</summary>
        Friend Shared ReadOnly Property Purchase() As String
            Get
                Return ResourceManager.GetString("Purchase", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Register.
        '''</summary>
        Friend Shared ReadOnly Property RegisterButton() As String
            Get
                Return ResourceManager.GetString("RegisterButton", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to About.
        '''</summary>
        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to PictureDude is not registered.
        '''</summary>
        Friend Shared ReadOnly Property UnregInfo() As String
            Get
                Return ResourceManager.GetString("UnregInfo", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
