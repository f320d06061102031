' Adds a context-menu submenu for selected image and PDF files that opens them in the converter or
' converts them with a chosen template. OnInitialize decides from the first file's extension
' whether the menu appears. OnGetMenuItems builds the submenu with one entry per template read
' from the templates XML. OnExecuteMenuItem turns the clicked item's verb and help string into
' command-line switches for the converter executable, so the template ID stored as each entry's
' help string is what links the menu build to the launch.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Imports LogicNP.EZShellExtensions
Imports System.Xml


Namespace PDICContext
<ComVisible(True), Guid("BEF862CD-1216-4F44-BD46-67F4C408E205"), TargetExtension("*", False)> _
Public Class PDICFiles
    Inherits LogicNP.EZShellExtensions.ContextMenuExtension

    ''' <summary>
    ''' Returning True shows the menu. Only TargetFiles(0) is tested, after lowercasing, so a
    ''' selection starting with Photo.JPG qualifies even if later files are not images. A file with
    ''' no extension yields an empty string and returns False.
    ''' </summary>
    Protected Overrides Function OnInitialize() As Boolean
        Dim FileExtension As String = LCase(Path.GetExtension(TargetFiles(0)))
        If FileExtension = ".tif" Then Return True
        If FileExtension = ".tiff" Then Return True
        If FileExtension = ".pdf" Then Return True
        If FileExtension = ".bmp" Then Return True
        If FileExtension = ".gif" Then Return True
        If FileExtension = ".cut" Then Return True
        If FileExtension = ".dds" Then Return True
        If FileExtension = ".dib" Then Return True
        If FileExtension = ".emf" Then Return True
        If FileExtension = ".exif" Then Return True
        If FileExtension = ".fax" Then Return True
        If FileExtension = ".g3" Then Return True
        If FileExtension = ".iff" Then Return True
        If FileExtension = ".hdr" Then Return True
        If FileExtension = ".jpg" Then Return True
        If FileExtension = ".jpeg" Then Return True
        If FileExtension = ".j2k" Then Return True
        If FileExtension = ".j2c" Then Return True
        If FileExtension = ".koa" Then Return True
        If FileExtension = ".lbm" Then Return True
        If FileExtension = ".mng" Then Return True
        If FileExtension = ".pbm" Then Return True
        If FileExtension = ".pcd" Then Return True
        If FileExtension = ".pct" Then Return True
        If FileExtension = ".pic" Then Return True
        If FileExtension = ".pcx" Then Return True
        If FileExtension = ".pfm" Then Return True
        If FileExtension = ".pgm" Then Return True
        If FileExtension = ".psd" Then Return True
        If FileExtension = ".png" Then Return True
        If FileExtension = ".pnm" Then Return True
        If FileExtension = ".ppm" Then Return True
        If FileExtension = ".ras" Then Return True
        If FileExtension = ".raw" Then Return True
        If FileExtension = ".sci" Then Return True
        If FileExtension = ".tga" Then Return True
        If FileExtension = ".wbmp" Then Return True
        If FileExtension = ".wmf" Then Return True
        If FileExtension = ".xbm" Then Return True
        Return False
    End Function


    Protected Overrides Sub OnGetMenuItems(ByVal e As GetMenuitemsEventArgs)
        ' e.Menu (ShellMenu) holds the shell's top-level menu.  To add a top-level menu
        ' item, use e.Menu.AddItem.  Add a seperator preceeding the menu items.
        Dim oItem As ShellMenuItem = e.Menu.AddItem("Splitt")
        oItem.Separator = True

        ' Add main menuitem
        Dim PDParentItem As ShellMenuItem = e.Menu.AddItem("Picture Dude", "parentitem", "Picture Dude")
        PDParentItem.HasSubMenu = True
        PDParentItem.SetBitmap(My.Resources.FPG)
        ' Add Open File in PD
        Dim OpenInPD As ShellMenuItem = PDParentItem.SubMenu.InsertItem(My.Resources.Language.OpenFileInPD, "OpenFile", My.Resources.Language.OpenFileInPD, 0)
        ' Add Convert File item to menu
        Dim ConvertFile As ShellMenuItem = PDParentItem.SubMenu.InsertItem(My.Resources.Language.ConvertFile, "ConvertFolder", My.Resources.Language.ConvertFile, 1)
        ConvertFile.HasSubMenu = True
        Try
            'Initiate Document XML starting
            Dim doc As New XmlDocument
            ' Setting the resolver to Nothing stops the load from fetching external DTDs or
            ' entities.
            doc.XmlResolver = Nothing
            doc.Load(Helper.GetAppDir & "\PDTemplates.xml")
            Dim nodes As XmlNodeList = doc.GetElementsByTagName("PDTemplate")
            Dim icount As Integer = 0
            ' Each PDTemplate element becomes an entry whose label comes from the attribute named
            ' by the localized NameNode resource and whose help string holds the ID attribute.
            ' icount keeps the entries in document order.
            For Each node In nodes
                ConvertFile.SubMenu.InsertItem(node.Attributes(My.Resources.Language.NameNode).Value, "ConvertFile", node.Attributes("ID").Value, icount)
                icount += 1
            Next
        Catch ex As Exception
            Dim tConvertTemplate As ShellMenuItem = ConvertFile.SubMenu.InsertItem(My.Resources.Language.NoProfileFound, 0)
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
            ' Spaces inside each path become %% so the argument list keeps one token per path,
            ' e.g. C:\My Pics\a.png becomes C:\My%%Pics\a.png. The built string ends with a
            ' trailing space.
            sTargetFiles = sTargetFiles & Replace(sFiles, " ", "%%") & " "
        Next
        ' Template entries carry the verb ConvertFile and pass their ID as the switch argument.
        ' Any other verb returns False, leaving the item unhandled.
        Select Case e.MenuItem.Verb
            Case "OpenFile"
                Process.Start(Helper.GetInstallDir() & "PictureDudeIC.exe", "/OF " & sTargetFiles)
                Return True
            Case "ConvertFile"
                Process.Start(Helper.GetInstallDir() & "PictureDudeIC.exe", "/CFWP " & e.MenuItem.HelpString & " " & sTargetFiles)
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' COM registration hooks that add or remove only this handler. The Type argument passed in is
    ''' not used.
    ''' </summary>
    <ComRegisterFunction()> _
    Shared Sub Register(ByVal t As Type)
        LogicNP.EZShellExtensions.ContextMenuExtension.RegisterExtension(GetType(PDICFiles))

    End Sub

    <ComUnregisterFunction()> _
    Shared Sub UnRegister(ByVal t As Type)
        LogicNP.EZShellExtensions.ContextMenuExtension.UnRegisterExtension(GetType(PDICFiles))
    End Sub
End Class
End Namespace
