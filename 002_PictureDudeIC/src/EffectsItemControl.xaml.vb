Imports System.Collections.ObjectModel

''' <summary>
''' The effects step: the effects in the order they were applied, by name.
''' </summary>
Public Class EffectsItemControl

    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

    ''' <summary>
    ''' Both collections are kept by reference. Changes made by their other holder show here, and
    ''' changes made here reach that holder. Entries pair by index: the caption at index i belongs
    ''' to the effect at index i of fxList2.
    ''' </summary>
    Public Sub New(ByVal fxList As ObservableCollection(Of String), ByVal fxList2 As ObservableCollection(Of Enums.fxType))
        InitializeComponent()
        Names = fxList
        Effects = fxList2
        ' Only the captions are bound for display. Because an ObservableCollection notifies the
        ' list of adds and removes, the shown list stays current without further code.
        EffectsList.ItemsSource = fxList
    End Sub

    Public Property Names As ObservableCollection(Of String)
    Public Property Effects As ObservableCollection(Of Enums.fxType)

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        RaiseEvent RemoveMe(Me)
    End Sub

    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click
        RaiseEvent PushMeUp(Me)
    End Sub

    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click
        RaiseEvent PushMeDown(Me)
    End Sub

    Private Sub EffectsItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp
        l_Title.Content = My.Resources.Globals.ButtonEffects
    End Sub
End Class
