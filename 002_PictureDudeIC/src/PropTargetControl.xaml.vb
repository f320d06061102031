''' <summary>
''' Shows the target folder, Settings.TargetDir, and lets the user choose another. Opening files
''' can set the folder, so the text is read again whenever the file list changes.
''' </summary>
Public Class PropTargetControl

    Public Sub New()
        InitializeComponent()
        AddHandler Settings.ListOfFiles.CollectionChanged, Sub() tb_TargetDir.Text = Settings.TargetDir
    End Sub

    Private Sub b_Select_Click(sender As Object, e As RoutedEventArgs) Handles b_Select.Click
        Dim dialog As New Impressions.Dialogs.WPF.FolderBrowserDialog()
        dialog.SelectedPath = Settings.TargetDir
        If dialog.ShowDialog() = True Then
            Settings.TargetDir = dialog.SelectedPath
            tb_TargetDir.Text = Settings.TargetDir
        End If
    End Sub

    Private Sub PropTargetControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        tb_TargetDir.Text = Settings.TargetDir
        ReloadLanguage()
    End Sub

    Public Sub ReloadLanguage()
        l_Targetfolder.Content = My.Resources.Globals.Targetfolder
        b_Select.Content = My.Resources.Globals.ButtonSelect
        b_Select.ToolTip = My.Resources.Globals.ButtonSelect
    End Sub
End Class
