' Builds the shared list of files to convert, either from a multi-select file dialog, a folder
' dialog, or paths and directories passed in by callers. Each path becomes a FilesItemControl
' added to Settings.ListOfFiles, with its RemoveMe event wired to RemoveItem so the item can take
' itself out of the list. Both dialog handlers set Settings.TargetDir only while it is still
' empty, and they show the Remove All button. That button is collapsed again when the list is
' cleared or its last item is removed. Button captions and tooltips come from resources on load
' and again in ReloadLanguage.
Imports Microsoft.Win32
Imports System.Windows
Imports System.Windows.Input

''' <summary>
''' Interaction logic for FilesControl.xaml
''' </summary>
Partial Public Class FilesControl

    Private Delegate Sub AddToGlobalListDelegate(newItem As String)

#Region "Handler for Open Files"
    Private Sub b_OpenFile_Click(sender As Object, e As RoutedEventArgs) Handles b_OpenFile.Click


        ' The dialog only opens when Helper.CheckTrial accepts the open-file feature code.
        If Helper.CheckTrial(ProductFeatureCodes.idOpenFile) Then


            Dim dlg As OpenFileDialog = New OpenFileDialog()

            dlg.Title = My.Resources.Globals.SelectFilesToConvert
            dlg.Filter = My.Resources.Globals.SupportedFileFormats
            ' FilterIndex is 1-based, so the first description and pattern pair in the resource
            ' filter string is preselected.
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True
            dlg.Multiselect = True

            ' ShowDialog returns a nullable Boolean, so Cancel (False) and Nothing both skip the
            ' block.
            If dlg.ShowDialog() = True Then
                Mouse.OverrideCursor = System.Windows.Input.Cursors.Wait

                Dim fiF1 As IO.FileInfo
                ' The target is derived only once, from the first selected file's folder with the
                ' resource appendix appended directly. For example, C:\Pics\a.jpg gives C:\Pics
                ' followed by the appendix text. Later selections keep the existing target.
                If Settings.TargetDir = "" Then
                    fiF1 = New IO.FileInfo(dlg.FileNames(0))
                    Settings.TargetDir = fiF1.DirectoryName + My.Resources.Globals.Appendix_Converted
                End If


                For Each oneFile As String In dlg.FileNames

                    ' Any file whose item control fails to build or add is skipped silently, and
                    ' the remaining files are still processed.
                    Try
                        Dim uc As New FilesItemControl
                        uc.FilePath = oneFile

                        ' Wiring RemoveMe lets the item's own remove request reach RemoveItem,
                        ' with the item as sender.
                        AddHandler uc.RemoveMe, AddressOf RemoveItem

                        Settings.ListOfFiles.Add(uc)
                    Catch ex As Exception
                    End Try

                Next ' all the files

                ' The button is shown even if every file was skipped.
                b_RemoveAll.Visibility = Windows.Visibility.Visible

                Mouse.OverrideCursor = Nothing
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs the same per-file steps as the dialog, but without the trial check, without setting
    ''' TargetDir, and without changing the Remove All visibility.
    ''' </summary>
    Public Sub LoadFiles(ByRef Files As String())

        For Each oneFile As String In Files
            'Add file
            Try
                Dim uc As New FilesItemControl
                uc.FilePath = oneFile
                AddHandler uc.RemoveMe, AddressOf RemoveItem
                Settings.ListOfFiles.Add(uc)
            Catch ex As Exception

            End Try

        Next
    End Sub

    ''' <summary>
    ''' Adds every top-level file with no extension filter, unlike the folder dialog handler. A
    ''' directory that cannot be listed throws out of GetFiles to the caller.
    ''' </summary>
    Public Sub LoadDir(ByRef Dir As String)
        Dim myDir As IO.DirectoryInfo = New IO.DirectoryInfo(Dir)

        Dim folderContent As IO.FileInfo() = myDir.GetFiles



        For Each oneFile As IO.FileInfo In folderContent
            'Add file
            Try
                Dim uc As New FilesItemControl
                uc.FilePath = oneFile.FullName
                AddHandler uc.RemoveMe, AddressOf RemoveItem
                Settings.ListOfFiles.Add(uc)
            Catch ex As Exception

            End Try
        Next

    End Sub

    Private Sub AddItems(ByVal Files As String())
        Parallel.ForEach(Files,
                            Sub(Myitem)
                            End Sub)

    End Sub

    Private Sub AddToGlobalList(ByVal newItem As String)
    End Sub

    ''' <summary>
    ''' The sender must be a FilesItemControl, or CType throws. Removing the last item hides Remove
    ''' All.
    ''' </summary>
    Sub RemoveItem(ByVal sender As Object)
        Settings.ListOfFiles.Remove(CType(sender, FilesItemControl))
        If Settings.ListOfFiles.Count = 0 Then
            b_RemoveAll.Visibility = Windows.Visibility.Collapsed
        End If


    End Sub

#Region "Handler for Open Folder"

    Private Sub b_OpenFolder_Click(sender As Object, e As RoutedEventArgs) Handles b_OpenFolder.Click

        If Helper.CheckTrial(ProductFeatureCodes.idOpenFolder) Then

            Dim openFolderDialog = New Impressions.Dialogs.WPF.FolderBrowserDialog()

            If openFolderDialog.ShowDialog() = True Then

                Mouse.OverrideCursor = System.Windows.Input.Cursors.Wait
                ' A folder that can't be listed, for example with access denied, is reported, adds
                ' nothing and leaves TargetDir as it was; the cursor is reset either way.
                Try
                    Dim myDir As IO.DirectoryInfo = New IO.DirectoryInfo(openFolderDialog.SelectedPath)

                    ' GetFiles returns only the folder's own files, not those in subfolders.
                    Dim folderContent As IO.FileInfo() = myDir.GetFiles

                    If Settings.TargetDir = "" Then
                        ' Here the target is built from the chosen folder itself rather than from
                        ' a file's directory.
                        Settings.TargetDir = openFolderDialog.SelectedPath + My.Resources.Globals.Appendix_Converted
                    End If

                    For Each oneFile As IO.FileInfo In folderContent
                        ' Only files whose extension Helper.IsSupportedFileFormat accepts are
                        ' added.
                        If Helper.IsSupportedFileFormat(oneFile.Extension) Then
                            'Add file
                            Try
                                Dim uc As New FilesItemControl
                                uc.FilePath = oneFile.FullName
                                AddHandler uc.RemoveMe, AddressOf RemoveItem
                                Settings.ListOfFiles.Add(uc)
                            Catch ex As Exception
                            End Try

                        End If
                    Next

                    ' The button becomes visible even when no file in the folder matched.
                    b_RemoveAll.Visibility = Windows.Visibility.Visible
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButton.OK, MessageBoxImage.Warning)
                Finally
                    Mouse.OverrideCursor = Nothing
                End Try
            End If

        End If
    End Sub

#End Region

#Region "Handler for Remove All"

    Private Sub b_RemoveAll_Click(sender As Object, e As RoutedEventArgs) Handles b_RemoveAll.Click
        ' Empties the shared list in one step, and the button stays hidden until a dialog adds
        ' files again.
        Settings.ListOfFiles.Clear()
        b_RemoveAll.Visibility = Windows.Visibility.Collapsed
    End Sub

#End Region

#Region "Handler for Loading Control"
    Private Sub FilesControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        'Hide Remove All Button

        b_RemoveAll.Visibility = Windows.Visibility.Collapsed

        '#################################################
        '### Initial Translation

        b_OpenFile.ToolTip = My.Resources.Globals.ButtonOpenFiles
        ' Each button uses the same resource text for both its tooltip and its content.
        b_OpenFile.Content = My.Resources.Globals.ButtonOpenFiles

        b_OpenFolder.ToolTip = My.Resources.Globals.ButtonOpenFolder
        b_OpenFolder.Content = My.Resources.Globals.ButtonOpenFolder

        b_RemoveAll.ToolTip = My.Resources.Globals.ButtonRemoveAllFiles
        b_RemoveAll.Content = My.Resources.Globals.ButtonRemoveAllFiles

        '#################################################
    End Sub
#End Region

    ''' <summary>
    ''' Repeats the load-time captions so the buttons pick up new resource text when called after
    ''' the language changes. Without this call, they keep their old text.
    ''' </summary>
    Public Sub ReloadLanguage()
        '#################################################
        '### Translation

        b_OpenFile.ToolTip = My.Resources.Globals.ButtonOpenFiles
        b_OpenFile.Content = My.Resources.Globals.ButtonOpenFiles

        b_OpenFolder.ToolTip = My.Resources.Globals.ButtonOpenFolder
        b_OpenFolder.Content = My.Resources.Globals.ButtonOpenFolder

        b_RemoveAll.ToolTip = My.Resources.Globals.ButtonRemoveAllFiles
        b_RemoveAll.Content = My.Resources.Globals.ButtonRemoveAllFiles

        '#################################################
    End Sub
End Class
