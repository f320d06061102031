''' <summary>
''' The rotate step: the angle, and the colour that fills the corners the rotation uncovers.
''' </summary>
Public Class RotateItemControl

    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

    ''' <summary>
    ''' Adds one item per colour of the list, showing the colour's text on a background of that
    ''' colour. The colour can later be read back from the item's brush.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        For Each c As Media.Color In New ColorLists.ColorList().theColorsList
            cb_Backgroundcolor.Items.Add(New ComboBoxItem With {.Content = c.ToString(), .Background = New Media.SolidColorBrush(c)})
        Next
        ' Preselects the first colour, so the step starts with a fill colour chosen.
        cb_Backgroundcolor.SelectedIndex = 0
    End Sub

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        RaiseEvent RemoveMe(Me)
    End Sub

    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click
        RaiseEvent PushMeUp(Me)
    End Sub

    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click
        RaiseEvent PushMeDown(Me)
    End Sub

    ''' <summary>
    ''' The title, labels and tooltips come from the resources when the control is loaded. The angle
    ''' and colour the user picked stay untouched.
    ''' </summary>
    Private Sub RotateItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp
        l_Title.Content = My.Resources.Globals.ButtonRotate
        l_Angle.Content = My.Resources.Globals.Angle & ":"
        l_Backgroundcolor.Content = My.Resources.Globals.Backgroundcolor
    End Sub
End Class
