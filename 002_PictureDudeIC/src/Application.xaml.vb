''' <summary>
''' Opens the main window and reads the command line that the shell extension writes:
''' /OF files…, /OD folder, /CFWP id files… or /CDWP id folder, each path with "%%" where it had a
''' space. The profile forms read the profile before the files are loaded.
''' </summary>
Class Application

    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        Dim window As New MainWindow
        window.Show()
        If e.Args.Length < 2 Then Exit Sub

        Dim mode As String = UCase(e.Args(0))
        Dim first As Integer = 1
        If mode = "/CFWP" OrElse mode = "/CDWP" Then
            Call New ProfileHelper().ReadProfile(e.Args(1))
            first = 2
        End If
        Settings.rest_args = e.Args.Skip(first).Select(Function(a) a.Replace("%%", " ")).ToArray()
        If Settings.rest_args.Length = 0 Then Exit Sub
        Settings.CommandLinePath = Settings.rest_args(0)

        Select Case mode
            Case "/OF", "/CFWP"
                window.FilesControl1.LoadFiles(Settings.rest_args)
            Case "/OD", "/CDWP"
                window.FilesControl1.LoadDir(Settings.CommandLinePath)
        End Select
    End Sub
End Class
