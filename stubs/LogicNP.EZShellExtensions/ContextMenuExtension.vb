' Stand-in for LogicNP.EZShellExtensions, the shell-extension framework (no NuGet package; Explorer
' is its host). It holds only the members that PDICFiles, PDICFolder and ComReg call, and three
' calls that do Explorer's part: QueryMenu hands in the selected paths and asks for the menu,
' ExecuteItem runs a chosen item. RegisterExtension writes the handler's entry in the registry.
Imports System.Drawing
Imports Microsoft.Win32

Public MustInherit Class ContextMenuExtension

    Public Property TargetFiles As String()

    Protected MustOverride Function OnInitialize() As Boolean
    Protected MustOverride Sub OnGetMenuItems(ByVal e As GetMenuitemsEventArgs)
    Protected MustOverride Function OnExecuteMenuItem(ByVal e As ExecuteItemEventArgs) As Boolean

    ''' <summary>
    ''' Explorer's part: the selected paths go in, and the handler's menu comes back, or Nothing
    ''' when OnInitialize declines the selection.
    ''' </summary>
    Public Function QueryMenu(ByVal paths As String()) As ShellMenu
        TargetFiles = paths
        If Not OnInitialize() Then Return Nothing
        Dim menu As New ShellMenu
        OnGetMenuItems(New GetMenuitemsEventArgs(menu))
        Return menu
    End Function

    ''' <summary>Explorer's part: the user clicked this item.</summary>
    Public Function ExecuteItem(ByVal item As ShellMenuItem) As Boolean
        Return OnExecuteMenuItem(New ExecuteItemEventArgs(item))
    End Function

    ''' <summary>Registry key of the handler: ClassesRoot\{extension}\shellex\ContextMenuHandlers\{class name}.</summary>
    Private Shared Function HandlerKeyPath(ByVal t As Type) As String
        Dim target = DirectCast(Attribute.GetCustomAttribute(t, GetType(TargetExtensionAttribute)), TargetExtensionAttribute)
        Return target.Extension & "\shellex\ContextMenuHandlers\" & t.Name
    End Function

    Public Shared Sub RegisterExtension(ByVal t As Type)
        Using key = Registry.ClassesRoot.CreateSubKey(HandlerKeyPath(t))
            key.SetValue("", t.GUID.ToString("B"))
        End Using
    End Sub

    Public Shared Sub UnRegisterExtension(ByVal t As Type)
        Registry.ClassesRoot.DeleteSubKeyTree(HandlerKeyPath(t), False)
    End Sub
End Class

<AttributeUsage(AttributeTargets.Class)>
Public Class TargetExtensionAttribute
    Inherits Attribute

    Public ReadOnly Property Extension As String

    ''' <param name="extension">"*" for every file, "Folder" for folders, or a file extension.</param>
    ''' <param name="flag">Passed by the handlers; the stand-in does not use it.</param>
    Public Sub New(ByVal extension As String, ByVal flag As Boolean)
        Me.Extension = extension
    End Sub
End Class

Public Class ShellMenu

    Public ReadOnly Property Items As New List(Of ShellMenuItem)

    Public Function AddItem(ByVal caption As String, Optional ByVal verb As String = "", Optional ByVal helpString As String = "") As ShellMenuItem
        Return InsertItem(caption, verb, helpString, Items.Count)
    End Function

    Public Function InsertItem(ByVal caption As String, ByVal index As Integer) As ShellMenuItem
        Return InsertItem(caption, "", "", index)
    End Function

    Public Function InsertItem(ByVal caption As String, ByVal verb As String, ByVal helpString As String, ByVal index As Integer) As ShellMenuItem
        Dim item As New ShellMenuItem With {.Caption = caption, .Verb = verb, .HelpString = helpString}
        Items.Insert(index, item)
        Return item
    End Function
End Class

Public Class ShellMenuItem
    Public Property Caption As String
    Public Property Verb As String
    Public Property HelpString As String
    Public Property Separator As Boolean
    Public Property HasSubMenu As Boolean
    Public Property Enabled As Boolean = True
    Public ReadOnly Property SubMenu As New ShellMenu
    Public Property Bitmap As Bitmap

    Public Sub SetBitmap(ByVal bmp As Bitmap)
        Bitmap = bmp
    End Sub
End Class

Public Class GetMenuitemsEventArgs
    Inherits EventArgs
    Public ReadOnly Property Menu As ShellMenu
    Public Sub New(ByVal menu As ShellMenu)
        Me.Menu = menu
    End Sub
End Class

Public Class ExecuteItemEventArgs
    Inherits EventArgs
    Public ReadOnly Property MenuItem As ShellMenuItem
    Public Sub New(ByVal item As ShellMenuItem)
        MenuItem = item
    End Sub
End Class
