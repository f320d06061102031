''' <summary>
''' The exposure step. Each value is kept in the label that shows it, so a change shows at once.
''' </summary>
Public Class BrightnessItemControl

    ''' <summary>
    ''' PushMeUp, PushMeDown and RemoveMe each pass the control itself as sender. The control never
    ''' moves or removes itself, so a listener has to act on the event.
    ''' </summary>
    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

    ''' <summary>
    ''' Content is an Object, so Visual Basic converts it to Integer on return. A value set here
    ''' reads back unchanged, and a label whose Content is Nothing reads as 0.
    ''' </summary>
    Public Property Brightness As Integer
        Get
            Return l_BrightnessValue.Content
        End Get
        Set(value As Integer)
            l_BrightnessValue.Content = value
        End Set
    End Property

    ''' <summary>
    ''' Stored in its label, as Brightness is, so setting it updates the display and reading it
    ''' converts the label's Content back.
    ''' </summary>
    Public Property Contrast As Integer
        Get
            Return l_ContrastValue.Content
        End Get
        Set(value As Integer)
            l_ContrastValue.Content = value
        End Set
    End Property

    Public Property Saturation As Integer
        Get
            Return l_SaturationValue.Content
        End Get
        Set(value As Integer)
            l_SaturationValue.Content = value
        End Set
    End Property

    Public Property Gamma As Integer
        Get
            Return l_GammaValue.Content
        End Get
        Set(value As Integer)
            l_GammaValue.Content = value
        End Set
    End Property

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
    ''' Captions are filled on Loaded from the resources current at that moment. The four value
    ''' labels are left alone, because they hold the step's values.
    ''' </summary>
    Private Sub BrightnessItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp
        l_Title.Content = My.Resources.Globals.ButtonExposure
        ' These captions use the same resource texts as the brightness window's sliders, each with
        ' ":" appended, so a step reads like the dialog that made it.
        l_Brightness.Content = My.Resources.EditSaturnationWindow.Brightness & ":"
        l_Contrast.Content = My.Resources.EditSaturnationWindow.Contrast & ":"
        l_Saturation.Content = My.Resources.EditSaturnationWindow.Saturnation & ":"
        l_Gamma.Content = My.Resources.EditSaturnationWindow.Gamma & ":"
    End Sub
End Class
