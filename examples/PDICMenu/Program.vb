' Example: does Explorer's part for the Picture Dude menu extension, and no more. It registers both
' handlers, hands the given paths to PDICFolder (one folder) or PDICFiles (files), prints the menu
' that the handler builds, and runs the item whose caption follows --run.
' Usage: mono PDICMenu.exe [--run CAPTION] PATH...
Imports LogicNP.EZShellExtensions
Imports PDICContext.PDICContext

Module Program

    Function Main(ByVal args As String()) As Integer
        ComReg.Register(Nothing)
        Dim paths As New List(Of String)(args)
        Dim runCaption As String = Nothing
        Dim runAt As Integer = paths.IndexOf("--run")
        If runAt >= 0 AndAlso runAt + 1 < paths.Count Then
            runCaption = paths(runAt + 1)
            paths.RemoveRange(runAt, 2)
        End If
        If paths.Count = 0 Then
            Console.WriteLine("Usage: mono PDICMenu.exe [--run CAPTION] PATH...")
            Return 2
        End If

        Dim handler As ContextMenuExtension
        If Directory.Exists(paths(0)) Then handler = New PDICFolder() Else handler = New PDICFiles()
        Dim menu As ShellMenu = handler.QueryMenu(paths.ToArray())
        If menu Is Nothing Then
            Console.WriteLine("No Picture Dude menu for this selection.")
            Return 0
        End If
        Dim chosen As ShellMenuItem = PrintMenu(menu, "", runCaption)
        If runCaption Is Nothing Then Return 0
        If chosen Is Nothing Then
            Console.WriteLine("No menu item """ & runCaption & """.")
            Return 1
        End If
        Console.WriteLine("Run """ & chosen.Caption & """: " & handler.ExecuteItem(chosen))
        Return 0
    End Function

    ''' <summary>Prints the menu as a tree and returns the item captioned runCaption, if any.</summary>
    Function PrintMenu(ByVal menu As ShellMenu, ByVal indent As String, ByVal runCaption As String) As ShellMenuItem
        Dim found As ShellMenuItem = Nothing
        For Each item As ShellMenuItem In menu.Items
            If item.Separator Then
                Console.WriteLine(indent & "----")
                Continue For
            End If
            Console.WriteLine(indent & item.Caption & If(item.Enabled, "", " (disabled)") &
                              If(item.HelpString = "" OrElse item.HelpString = item.Caption, "", "  [" & item.HelpString & "]"))
            If item.Caption = runCaption AndAlso Not item.HasSubMenu Then found = item
            If item.HasSubMenu Then
                Dim inner As ShellMenuItem = PrintMenu(item.SubMenu, indent & "    ", runCaption)
                If found Is Nothing Then found = inner
            End If
        Next
        Return found
    End Function
End Module
