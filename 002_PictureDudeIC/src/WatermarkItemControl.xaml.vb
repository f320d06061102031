''' <summary>
''' Holds one watermark's settings, handed in at construction: text, position, font size, a font
''' family name and a System.Drawing color. The remove, up and down buttons raise events carrying
''' the control itself, leaving removal and reordering to the owner that listens. On Loaded, the
''' button tooltips, the title and the field captions are set from localized resources.
''' </summary>
Public Class WatermarkItemControl

    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        RaiseEvent RemoveMe(Me)
    End Sub

    ''' <summary>
    ''' The Fontfamily argument is kept in Font_Style; the values are only stored, not applied to
    ''' any element.
    ''' </summary>
    Public Sub New(Watermarktext As String, Watermarkposition As WatermarkPlace, Fontsize As Integer, Fontfamily As String, myColor As System.Drawing.Color)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Text = Watermarktext
        TextPosition = Watermarkposition
        Font_Size = Fontsize
        Font_Style = Fontfamily
        Font_Color = myColor

    End Sub

    Public Property Text As String
    Public Property TextPosition As WatermarkPlace
    Public Property Font_Size As Integer
    Public Property Font_Style As String
    Public Property Font_Color As System.Drawing.Color

    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click
        RaiseEvent PushMeUp(Me)
    End Sub

    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click
        RaiseEvent PushMeDown(Me)
    End Sub


    Private Sub WatermarkItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        'translate values
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp

        l_Title.Content = My.Resources.Globals.ButtonWatermark

        ' Each caption is the resource text with a colon appended.
        l_Fontcolor.Content = My.Resources.WatermarkWindow.Label_FontColor & ":"
        l_Fontsize.Content = My.Resources.WatermarkWindow.Label_Fontsize & ":"
        l_Fontstyle.Content = My.Resources.WatermarkWindow.Label_Font & ":"
        l_Textposition.Content = My.Resources.WatermarkWindow.Label_Position & ":"
        l_WatermarkText.Content = My.Resources.WatermarkWindow.Label_Text & ":"

    End Sub
End Class
