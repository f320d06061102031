' Adds a context-menu submenu for a single selected folder that opens the folder in the converter
' or converts it with a chosen template. It follows the same pattern as the file handler:
' templates come from the same XML file, each template entry stores its ID in the help string, and
' the clicked verb picks the command-line switch passed to the executable.
Imports System.Runtime.InteropServices
Imports LogicNP.EZShellExtensions
Imports System.Xml

Namespace PDICContext
<ComVisible(True), Guid("96D86097-6F61-48AF-B3E6-5D85B93D547E"), TargetExtension("Folder", False)> _
Public Class PDICFolder
    Inherits LogicNP.EZShellExtensions.ContextMenuExtension

    ''' <summary>
    ''' The menu appears only when exactly one folder is selected.
    ''' </summary>
    Protected Overrides Function OnInitialize() As Boolean
        If TargetFiles.Length = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Protected Overrides Sub OnGetMenuItems(ByVal e As GetMenuitemsEventArgs)

        ' Add a separate line as separator
        Dim oItem As ShellMenuItem = e.Menu.AddItem("Splitt")
        oItem.Separator = True

        ' Add main menuitem
        Dim PDParentItem As ShellMenuItem = e.Menu.AddItem("Picture Dude", 0)
        PDParentItem.HasSubMenu = True
        PDParentItem.SetBitmap(My.Resources.FPG)
        ' Add Open Folder in PD
        Dim OpenInPD As ShellMenuItem = PDParentItem.SubMenu.InsertItem(My.Resources.Language.OpenFolderInPD, "OpenFolder", My.Resources.Language.OpenFolderInPD, 0)
        ' Add Convert Folder item to menu
        Dim ConvertFolder As ShellMenuItem = PDParentItem.SubMenu.InsertItem(My.Resources.Language.ConvertFolder, "ConvertFolder", My.Resources.Language.ConvertFolder, 1)
        ConvertFolder.HasSubMenu = True
        Try
            'Initiate Document XML starting
            Dim doc As New XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(Helper.GetAppDir & "\PDTemplates.xml")
            Dim nodes As XmlNodeList = doc.GetElementsByTagName("PDTemplate")
            Dim icount As Integer = 0
            ' Template entries use the verb ConvertFolder with the template ID as their help
            ' string, which OnExecuteMenuItem passes after /CDWP.
            For Each node In nodes
                ConvertFolder.SubMenu.InsertItem(node.Attributes(My.Resources.Language.NameNode).Value, "ConvertFolder", node.Attributes("ID").Value, icount)
                icount += 1
            Next
        Catch ex As Exception
            Dim tConvertTemplate As ShellMenuItem = ConvertFolder.SubMenu.InsertItem(My.Resources.Language.NoProfileFound, 0)
            tConvertTemplate.Enabled = False
        End Try
        ' Add a separate line as separator
        Dim oItem2 As ShellMenuItem = e.Menu.AddItem("Splitt2")
        oItem2.Separator = True
    End Sub

    Protected Overrides Function OnExecuteMenuItem(ByVal e As ExecuteItemEventArgs) As Boolean
        ' e.MenuItem (ShellMenuItem) holds the menu item that was clicked
        Dim sTargetFiles As String = ""
        ' Combine target files into a string separated by spaces
        For Each sFiles As String In TargetFiles
            ' Spaces in the path become %% so the folder stays one space-separated token.
            sTargetFiles = sTargetFiles & Replace(sFiles, " ", "%%") & " "
        Next
        Select Case e.MenuItem.Verb
            Case "OpenFolder"
                Process.Start(Helper.GetInstallDir() & "PictureDudeIC.exe", "/OD " & sTargetFiles)
                Return True
            Case "ConvertFolder"
                Process.Start(Helper.GetInstallDir() & "PictureDudeIC.exe", "/CDWP " & e.MenuItem.HelpString & " " & sTargetFiles)
                Return True
            ' Unlike the file handler, any unrecognised verb still opens the folder and reports
            ' the item as handled.
            Case Else
                Process.Start(Helper.GetInstallDir() & "PictureDudeIC.exe", "/OD " & sTargetFiles)
                Return True

        End Select

    End Function

    ''' <summary>
    ''' COM registration hooks that add or remove only this folder handler.
    ''' </summary>
    <ComRegisterFunction()> _
    Shared Sub Register(ByVal t As Type)
        LogicNP.EZShellExtensions.ContextMenuExtension.RegisterExtension(GetType(PDICFolder))

    End Sub

    <ComUnregisterFunction()> _
    Shared Sub UnRegister(ByVal t As Type)
        LogicNP.EZShellExtensions.ContextMenuExtension.UnRegisterExtension(GetType(PDICFolder))
    End Sub


End Class
End Namespace
