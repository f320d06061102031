''' <summary>
''' Shows the localized target title once loaded, and on ReloadLanguage rereads it and passes the
''' reload to the nested PropTargetControl1.
''' </summary>
Public Class FileTargetControl

    Private Sub FileTargetControl_Loaded(sender As Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded

        ' Localize
        l_Title.Content = My.Resources.Globals.Menu_Target

    End Sub

    Public Sub ReloadLanguage()
        'localize
        l_Title.Content = My.Resources.Globals.Menu_Target
        ' The child control refreshes its own text, so this call keeps it in step with the title.
        PropTargetControl1.ReloadLanguage()

    End Sub

End Class
