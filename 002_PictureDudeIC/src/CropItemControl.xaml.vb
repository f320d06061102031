' Code-behind for a crop item control whose buttons re-raise their clicks as events carrying the
' control itself, leaving removal and reordering to the listener; on load it fills button tooltips
' and label text from the localized resources.
Imports System.Windows
Imports System.Windows.Controls

Partial Public Class CropItemControl

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click

        ' Passing Me lets one handler shared by several items tell which item to act on.
        RaiseEvent RemoveMe(Me)

    End Sub

    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click

        RaiseEvent PushMeUp(Me)

    End Sub

    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click

        RaiseEvent PushMeDown(Me)

    End Sub

    Private Sub CropItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded

        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp

        l_Title.Content = My.Resources.Globals.ButtonCrop

        l_Left.Content = My.Resources.Globals.Left
        l_Right.Content = My.Resources.Globals.Right
        l_Top.Content = My.Resources.Globals.Top
        l_Bottom.Content = My.Resources.Globals.Bottom

    End Sub

    ''' <summary>
    ''' If no handler is attached, RaiseEvent does nothing, so the buttons have no effect.
    ''' </summary>
    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

End Class
