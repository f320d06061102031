Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Language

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PDICContext.Language", GetType(Language).Assembly)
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
        '''  Looks up a localized string similar to Convert with profile.
        '''</summary>
        Friend Shared ReadOnly Property ConvertFile() As String
            Get
                Return ResourceManager.GetString("ConvertFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Convert folder with profile.
        '''</summary>
        Friend Shared ReadOnly Property ConvertFolder() As String
            Get
                Return ResourceManager.GetString("ConvertFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to name.
        '''</summary>
        Friend Shared ReadOnly Property NameNode() As String
            Get
                Return ResourceManager.GetString("NameNode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No profile found.
        '''</summary>
        Friend Shared ReadOnly Property NoProfileFound() As String
            Get
                Return ResourceManager.GetString("NoProfileFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Open in Picture Dude.
        '''</summary>
        Friend Shared ReadOnly Property OpenFileInPD() As String
            Get
                Return ResourceManager.GetString("OpenFileInPD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Open folder in Picture Dude.
        '''</summary>
        Friend Shared ReadOnly Property OpenFolderInPD() As String
            Get
                Return ResourceManager.GetString("OpenFolderInPD", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
