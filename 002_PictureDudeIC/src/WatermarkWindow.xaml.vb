Imports System.Windows.Media.Imaging

''' <summary>
''' Text, position, font, size and colour of a watermark, with the text shown over the image. OK
''' hands them on through SetWatermark.
''' </summary>
Public Class WatermarkWindow

    Public Event SetWatermark(ByVal Watermarktext As String, ByVal Watermarkposition As WatermarkPlace, ByVal Fontsize As Integer, ByVal Fontfamily As String, ByVal myColor As System.Drawing.Color)

    ''' <param name="IsProfile">False when the edit panel opens the window; the window behaves the
    ''' same either way.</param>
    Public Sub New(ByVal imagePath As String, ByVal IsProfile As Boolean)
        InitializeComponent()
        Try
            img_Preview.Source = New BitmapImage(New Uri(imagePath))
        Catch ex As Exception
            ' WPF cannot decode every supported type (PDF, RAW, ...); then no picture is shown.
        End Try
        cb_Position.ItemsSource = [Enum].GetValues(GetType(WatermarkPlace))
        cb_Position.SelectedItem = WatermarkPlace.BottomRight
        cb_Font.ItemsSource = Media.Fonts.SystemFontFamilies.OrderBy(Function(f) f.Source)
        cb_Font.SelectedIndex = 0
        For Each c As Media.Color In New ColorLists.ColorList().theColorsList
            cb_Color.Items.Add(New ComboBoxItem With {.Content = c.ToString(), .Background = New Media.SolidColorBrush(c)})
        Next
        cb_Color.SelectedIndex = 0
    End Sub

    ' The text sits in the third of the image that the position names, row by row.
    Private Sub cb_Position_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cb_Position.SelectionChanged
        Dim place As Integer = CInt(cb_Position.SelectedItem)
        tb_Preview.VerticalAlignment = CType(place \ 3, VerticalAlignment)
        tb_Preview.HorizontalAlignment = CType(place Mod 3, HorizontalAlignment)
    End Sub

    Private Sub b_Ok_Click(sender As Object, e As RoutedEventArgs) Handles b_Ok.Click
        Dim c As Media.Color = CType(CType(cb_Color.SelectedItem, ComboBoxItem).Background, Media.SolidColorBrush).Color
        RaiseEvent SetWatermark(tb_Text.Text, CType(cb_Position.SelectedItem, WatermarkPlace), CInt(s_Fontsize.Value),
                                CType(cb_Font.SelectedItem, Media.FontFamily).Source, System.Drawing.Color.FromArgb(c.A, c.R, c.G, c.B))
        Close()
    End Sub

    ' A window is not unloaded when it closes; its owner waits for Unloaded, so raise it here.
    Private Sub WatermarkWindow_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        [RaiseEvent](New RoutedEventArgs(UnloadedEvent, Me))
    End Sub

    Private Sub WatermarkWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Title = My.Resources.WatermarkWindow.Title
        l_Text.Content = My.Resources.WatermarkWindow.Label_Text
        l_Position.Content = My.Resources.WatermarkWindow.Label_Position
        l_Font.Content = My.Resources.WatermarkWindow.Label_Font
        l_Fontsize.Content = My.Resources.WatermarkWindow.Label_Fontsize
        l_FontColor.Content = My.Resources.WatermarkWindow.Label_FontColor
        b_Ok.Content = My.Resources.Globals.OkeyButton
        b_Cancel.Content = My.Resources.Globals.CancelButton
    End Sub
End Class
