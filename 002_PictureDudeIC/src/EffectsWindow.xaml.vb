Imports System.Collections.ObjectModel
Imports System.Windows.Media.Imaging

''' <summary>
''' One EffectsControl for each panel of fxTypes. Each applied effect is added to the list, and OK
''' hands the list on through SetFxList. The preview of an effect needs the imaging engine, so the
''' image is shown as it is.
''' </summary>
Public Class EffectsWindow

    Public Event SetFxList(ByVal fxList As ObservableCollection(Of String), ByVal fxList2 As ObservableCollection(Of Enums.fxType))

    ' The first single effect of each panel, in the order of fxTypes from BlackWhite on; a panel's
    ' option index counts on from there.
    Private Shared ReadOnly FirstEffect As Enums.fxType() = {Enums.fxType.Grayscale, Enums.fxType.Sepia, Enums.fxType.Watercolor,
                                                             Enums.fxType.Relief, Enums.fxType.Blur, Enums.fxType.Fire}

    Private ReadOnly Names As New ObservableCollection(Of String)
    Private ReadOnly Effects As New ObservableCollection(Of Enums.fxType)

    Public Sub New(ByVal imagePath As String)
        InitializeComponent()
        Try
            img_Preview.Source = New BitmapImage(New Uri(imagePath))
        Catch ex As Exception
            ' WPF cannot decode every supported type (PDF, RAW, ...); then no picture is shown.
        End Try
        For Each panel As fxTypes In {fxTypes.BlackWhite, fxTypes.SwapColors, fxTypes.Art, fxTypes.Edges, fxTypes.Blur, fxTypes.SpecialFx}
            Dim c As New EffectsControl(panel)
            AddHandler c.ApplyToImage, AddressOf ApplyToImage
            PanelStack.Children.Add(c)
        Next
        lb_Applied.ItemsSource = Names
    End Sub

    Private Sub ApplyToImage(ByVal fx As fxTypes, ByVal fxOption As fxOptions)
        Dim effect As Enums.fxType = FirstEffect(fx - fxTypes.BlackWhite) + fxOption.Option1
        Names.Add(My.Resources.EffectsWindow.ResourceManager.GetString("Combo_" & effect.ToString()))
        Effects.Add(effect)
    End Sub

    Private Sub b_Ok_Click(sender As Object, e As RoutedEventArgs) Handles b_Ok.Click
        RaiseEvent SetFxList(Names, Effects)
        Close()
    End Sub

    ' A window is not unloaded when it closes; its owner waits for Unloaded, so raise it here.
    Private Sub EffectsWindow_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        [RaiseEvent](New RoutedEventArgs(UnloadedEvent, Me))
    End Sub

    Private Sub EffectsWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Title = My.Resources.EffectsWindow.Title
        b_Ok.Content = My.Resources.Globals.OkeyButton
        b_Cancel.Content = My.Resources.Globals.CancelButton
    End Sub
End Class
