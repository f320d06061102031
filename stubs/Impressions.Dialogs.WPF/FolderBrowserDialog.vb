' Stand-in for the maker's Impressions.Dialogs.WPF.FolderBrowserDialog: hands on to the folder
' dialog of System.Windows.Forms.
Public Class FolderBrowserDialog

    Public Property SelectedPath As String

    ''' <summary>True when a folder was chosen, False when the dialog was cancelled.</summary>
    Public Function ShowDialog() As Boolean?
        Using dialog As New System.Windows.Forms.FolderBrowserDialog With {.SelectedPath = SelectedPath}
            If dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
            SelectedPath = dialog.SelectedPath
            Return True
        End Using
    End Function
End Class
