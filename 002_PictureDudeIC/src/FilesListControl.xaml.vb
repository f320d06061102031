''' <summary>
''' Shows the items of Settings.ListOfFiles, and follows the collection as files are added and
''' removed.
''' </summary>
Public Class FilesListControl

    Public Sub New()
        InitializeComponent()
        FilesList.ItemsSource = Settings.ListOfFiles
    End Sub
End Class
