''' <summary>
''' One file of the list. It shows the file's name; the list removes it when RemoveMe is raised.
''' </summary>
Public Class FilesItemControl

    Public Event RemoveMe(ByVal sender As Object)

    Private m_FilePath As String

    Public Property FilePath As String
        Get
            Return m_FilePath
        End Get
        Set(value As String)
            m_FilePath = value
            l_FileName.Content = IO.Path.GetFileName(value)
            l_FileName.ToolTip = value
        End Set
    End Property

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        RaiseEvent RemoveMe(Me)
    End Sub

    Private Sub FilesItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
    End Sub
End Class
