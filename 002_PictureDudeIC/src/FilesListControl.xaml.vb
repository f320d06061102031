''' <summary>
''' Shows the items of Settings.TreeView_Files, and follows the collection as files are added and
''' removed.
''' </summary>
Public Class FilesListControl

    Public Sub New()
        InitializeComponent()
        FilesList.ItemsSource = Settings.TreeView_Files
    End Sub
End Class
