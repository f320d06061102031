Imports LogicNP.EZShellExtensions
Imports Microsoft.Win32
Imports PDICContext.PDICContext

''' <summary>
''' Drives PDICFiles, PDICFolder and ComReg as Explorer does, through the shell-extension stand-in.
''' The templates file lives in the user's documents folder and the install folder comes from the
''' registry, so both are set here and put back afterwards.
''' </summary>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose restores APPDir under this HKLM key to its earlier value, or deletes it if it was
    ''' absent. Writing here needs rights to change HKLM.
    ''' </summary>
    Private Const InstallKey As String = "SOFTWARE\SampleVendor\Picture Dude Image Converter"
    Private ReadOnly templatesFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Picture Dude Templates", "PDTemplates.xml")
    ''' <summary>
    ''' Stays Nothing when no templates file existed. That tells Dispose to delete the file rather
    ''' than rewrite it.
    ''' </summary>
    Private ReadOnly savedTemplates As String
    ''' <summary>
    ''' Nothing means APPDir did not exist before the test, so Dispose removes the value instead of
    ''' restoring it.
    ''' </summary>
    Private ReadOnly savedAppDir As Object
    ''' <summary>
    ''' A GUID in "N" format makes each instance's folder unique. The space in the name makes the
    ''' folder tests exercise the %% encoding of spaces.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "pdic tests " & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The script writes one argument per line here, replacing the file on each run.
    ''' </summary>
    Private ReadOnly argsFile As String = Path.Combine(work, "args.txt")

    Public Sub New()
        ' The current templates are saved before they are overwritten a few lines later.
        If File.Exists(templatesFile) Then savedTemplates = File.ReadAllText(templatesFile)
        ' Creates the templates folder so that WriteTemplates works on a profile that has never
        ' had one.
        Directory.CreateDirectory(Path.GetDirectoryName(templatesFile))
        Using key = Registry.LocalMachine.CreateSubKey(InstallKey)
            ' Read before SetValue, so Dispose can put back the exact earlier value.
            savedAppDir = key.GetValue("APPDir")
            ' The value is the work folder with a trailing separator.
            key.SetValue("APPDir", work & Path.DirectorySeparatorChar)
        End Using
        ' Stands in for PictureDudeIC.exe and records the arguments it was started with.
        Directory.CreateDirectory(work)
        Dim exe As String = Path.Combine(work, "PictureDudeIC.exe")
        ' printf '%s\n' "$@" prints each argument on its own line, so one argument is one line of
        ' argsFile. This needs a Unix shell, and chmod below makes the file executable.
        File.WriteAllText(exe, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & argsFile & """" & vbLf)
        Process.Start("chmod", "+x """ & exe & """").WaitForExit()
        ' The tests rely on this order and these IDs: index 0 is Web (7), index 1 is Print (3) and
        ' index 2 is Archive (12).
        WriteTemplates("<PDTemplates><PDTemplate name=""Web"" ID=""7"" /><PDTemplate name=""Print"" ID=""3"" /><PDTemplate name=""Archive"" ID=""12"" /></PDTemplates>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If savedTemplates Is Nothing Then File.Delete(templatesFile) Else File.WriteAllText(templatesFile, savedTemplates)
        Using key = Registry.LocalMachine.CreateSubKey(InstallKey)
            ' Passing False lets DeleteValue succeed even when the value is already gone.
            If savedAppDir Is Nothing Then key.DeleteValue("APPDir", False) Else key.SetValue("APPDir", savedAppDir)
        End Using
        ' The recursive delete also removes the script and argsFile.
        Directory.Delete(work, True)
    End Sub

    Private Sub WriteTemplates(ByVal xml As String)
        File.WriteAllText(templatesFile, xml)
    End Sub

    ''' <summary>Clicks the item and returns the arguments that PictureDudeIC.exe received.</summary>
    Private Function Run(ByVal handler As ContextMenuExtension, ByVal item As ShellMenuItem) As String()
        ' Clears any output from an earlier click, so the wait below only sees this run's
        ' arguments.
        File.Delete(argsFile)
        Assert.True(handler.ExecuteItem(item))
        Dim waited As Integer = 0
        ' The process starts asynchronously, so this polls every 50 ms for a non-empty file. It
        ' gives up after 10000 ms, which is 200 polls.
        While Not File.Exists(argsFile) OrElse New FileInfo(argsFile).Length = 0
            Assert.True(waited < 10000, "PictureDudeIC.exe was not started")
            Threading.Thread.Sleep(50)
            waited += 50
        End While
        ' Gives the script time to finish writing after the first bytes appear.
        Threading.Thread.Sleep(100)
        Return File.ReadAllLines(argsFile)
    End Function

    ''' <summary>
    ''' Checks the expected layout: separator, one parent item with a submenu and bitmap, then
    ''' separator. It returns that parent item.
    ''' </summary>
    Private Shared Function PictureDudeMenu(ByVal menu As ShellMenu) As ShellMenuItem
        Assert.Equal(3, menu.Items.Count)
        Assert.True(menu.Items(0).Separator)
        Assert.True(menu.Items(2).Separator)
        Assert.Equal("Picture Dude", menu.Items(1).Caption)
        Assert.True(menu.Items(1).HasSubMenu)
        Assert.NotNull(menu.Items(1).Bitmap)
        Return menu.Items(1)
    End Function

    <Fact>
    Public Sub ImageGetsMenuWithOpenAndTemplatesInFileOrder()
        ' The upper-case ".JPG" still gets the menu.
        Dim parent As ShellMenuItem = PictureDudeMenu(New PDICFiles().QueryMenu({"/pics/Photo.JPG"}))
        ' The second item, ConvertFolder, holds the templates submenu.
        Assert.Equal({"OpenFile", "ConvertFolder"}, parent.SubMenu.Items.Select(Function(i) i.Verb))
        Dim templates As List(Of ShellMenuItem) = parent.SubMenu.Items(1).SubMenu.Items
        Assert.Equal({"Web", "Print", "Archive"}, templates.Select(Function(i) i.Caption))
        ' HelpString carries each template's ID as text.
        Assert.Equal({"7", "3", "12"}, templates.Select(Function(i) i.HelpString))
    End Sub

    <Fact>
    Public Sub TextFileGetsNoMenu()
        ' One non-image file in the selection makes QueryMenu return Nothing, even though the
        ' other file is an image.
        Assert.Null(New PDICFiles().QueryMenu({"/docs/readme.txt", "/pics/Photo.jpg"}))
    End Sub

    <Theory>
    <InlineData(Nothing)>
    <InlineData("<PDTemplates><PDTemplate name=""Web"" ID=""7"">")>
    Public Sub MissingOrBrokenTemplatesGiveOneDisabledItem(ByVal xml As String)
        ' Nothing removes the file altogether. The other case is XML that is never closed.
        If xml Is Nothing Then File.Delete(templatesFile) Else WriteTemplates(xml)
        ' Both handlers must fall back the same way: the file handler for an image, and the folder
        ' handler for one folder.
        For Each menu As ShellMenu In {New PDICFiles().QueryMenu({"/pics/Photo.jpg"}), New PDICFolder().QueryMenu({work})}
            Dim convert As ShellMenuItem = PictureDudeMenu(menu).SubMenu.Items(1)
            ' Assert.Single fails unless there is exactly one item.
            Dim only As ShellMenuItem = Assert.Single(convert.SubMenu.Items)
            Assert.False(only.Enabled)
            Assert.NotEmpty(only.Caption)
        Next
    End Sub

    <Fact>
    Public Sub FileItemsStartPictureDudeWithEncodedPaths()
        Dim handler As New PDICFiles()
        Dim parent As ShellMenuItem = PictureDudeMenu(handler.QueryMenu({"/my pics/a b.png", "/pics/c.tif"}))
        ' Each space becomes %%. /OF is followed by every selected path, in selection order.
        Assert.Equal({"/OF", "/my%%pics/a%%b.png", "/pics/c.tif"}, Run(handler, parent.SubMenu.Items(0)))
        ' Template index 1 is Print, so its ID 3 follows /CFWP, then the paths.
        Assert.Equal({"/CFWP", "3", "/my%%pics/a%%b.png", "/pics/c.tif"}, Run(handler, parent.SubMenu.Items(1).SubMenu.Items(1)))
    End Sub

    <Fact>
    Public Sub FolderMenuForExactlyOneFolderStartsPictureDude()
        Dim handler As New PDICFolder()
        ' Two folders give no menu; exactly one folder is needed.
        Assert.Null(handler.QueryMenu({work, work}))
        Dim parent As ShellMenuItem = PictureDudeMenu(handler.QueryMenu({work}))
        ' The work folder name always contains a space, so the encoded path differs from the plain
        ' one.
        Dim encoded As String = work.Replace(" ", "%%")
        Assert.Equal({"/OD", encoded}, Run(handler, parent.SubMenu.Items(0)))
        ' Template index 2 is Archive, with ID 12.
        Assert.Equal({"/CDWP", "12", encoded}, Run(handler, parent.SubMenu.Items(1).SubMenu.Items(2)))
    End Sub

    <Fact>
    Public Sub ComRegAddsAndRemovesBothHandlers()
        ' Each pair is a subkey under HKCR and the CLSID string expected as its default value.
        Dim entries = {({"*\shellex\ContextMenuHandlers\PDICFiles", "{bef862cd-1216-4f44-bd46-67f4c408e205}"}),
                       ({"Folder\shellex\ContextMenuHandlers\PDICFolder", "{96d86097-6f61-48af-b3e6-5d85b93d547e}"})}
        ComReg.Register(GetType(ComReg))
        For Each entry In entries
            Using key = Registry.ClassesRoot.OpenSubKey(entry(0))
                ' GetValue("") reads the key's default value.
                Assert.Equal(entry(1), key.GetValue(""))
            End Using
        Next
        ComReg.UnRegister(GetType(ComReg))
        For Each entry In entries
            ' OpenSubKey returns Nothing for a missing key, so this proves UnRegister removed both
            ' entries.
            Assert.Null(Registry.ClassesRoot.OpenSubKey(entry(0)))
        Next
    End Sub
End Class
