Imports System.Windows.Media.Imaging

''' <summary>
''' Shows the image with sliders for brightness, contrast, saturation and gamma. OK hands the
''' values on through SetBCSG.
''' </summary>
Public Class BrightnessWindow

    Public Event SetBCSG(ByVal brightness As Integer, ByVal contrast As Integer, ByVal saturation As Integer, ByVal gamma As Integer)

    Public Sub New(ByVal imagePath As String)
        InitializeComponent()
        Try
            img_Preview.Source = New BitmapImage(New Uri(imagePath))
        Catch ex As Exception
            ' WPF cannot decode every supported type (PDF, RAW, ...); then no picture is shown.
        End Try
    End Sub

    Private Sub b_Ok_Click(sender As Object, e As RoutedEventArgs) Handles b_Ok.Click
        RaiseEvent SetBCSG(CInt(s_Brightness.Value), CInt(s_Contrast.Value), CInt(s_Saturation.Value), CInt(s_Gamma.Value))
        Close()
    End Sub

    ' A window is not unloaded when it closes; its owner waits for Unloaded, so raise it here.
    Private Sub BrightnessWindow_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        [RaiseEvent](New RoutedEventArgs(UnloadedEvent, Me))
    End Sub

    Private Sub BrightnessWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Title = My.Resources.EditSaturnationWindow.Title
        l_Brightness.Content = My.Resources.EditSaturnationWindow.Brightness & ":"
        l_Contrast.Content = My.Resources.EditSaturnationWindow.Contrast & ":"
        l_Saturation.Content = My.Resources.EditSaturnationWindow.Saturnation & ":"
        l_Gamma.Content = My.Resources.EditSaturnationWindow.Gamma & ":"
        b_Ok.Content = My.Resources.Globals.OkeyButton
        b_Cancel.Content = My.Resources.Globals.CancelButton
    End Sub
End Class
