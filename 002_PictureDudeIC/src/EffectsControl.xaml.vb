' Builds one collapsible panel for a single effect category, fills its combo box with that
' category's options, and reports the user's choices to whoever handles its events. The
' constructor fixes the category once, and LoadSettings then fills the label and option list for
' it. Clicking the header toggles the panel between expanded and collapsed, raising LoadImage
' either with the chosen option or with fxTypes.None. Changing the option raises LoadImage with
' KeepOpen True, Apply raises ApplyToImage, and Cancel reverts to fxTypes.None. Each of these
' paths keeps IsActive in step with the animated height.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation

Partial Public Class EffectsControl
    Inherits System.Windows.Controls.UserControl
    ''' <summary>
    ''' The category chosen at construction; it selects the combo contents and is sent with every
    ''' LoadImage and ApplyToImage except the fxTypes.None resets.
    ''' </summary>
    Protected _fxType As fxTypes
    ''' <summary>
    ''' Tracks whether the panel is expanded; the header click reads it to decide between activating
    ''' and resetting, and Apply or Cancel set it back to False.
    ''' </summary>
    Public IsActive As Boolean
    ''' <summary>
    ''' Created with the control and never reassigned, so the Nothing checks in LoadSettings,
    ''' SetActive and SetInactive always pass.
    ''' </summary>
    Private ReadOnly _settings As New Settings

    ''' <summary>
    ''' Raised with the combo's selected index in Option1; KeepOpen is True only from a selection
    ''' change and False from the header toggle or Cancel.
    ''' </summary>
    Public Event LoadImage(fx As fxTypes, fxOption As fxOptions, KeepOpen As Boolean)
    ''' <summary>
    ''' Raised only from the Apply button, carrying the same category and selected index that
    ''' LoadImage previews.
    ''' </summary>
    Public Event ApplyToImage(fx As fxTypes, fxOption As fxOptions)

    ''' <summary>
    ''' InitializeComponent must run first so cb_Options, l_fxName and the buttons exist before
    ''' LoadSettings touches them.
    ''' </summary>
    Sub New(fxType As fxTypes)
        Me.InitializeComponent()
        Me._fxType = fxType
        LoadSettings()
    End Sub

#Region "Load Combo Box"
    ''' <summary>
    ''' Sets the button tooltips, then puts the category title in l_fxName and adds one ComboBoxItem
    ''' per option in a fixed order. The item's position becomes Option1 later, so reordering items
    ''' changes which effect variant each index means to the event handlers.
    ''' </summary>
    Private Sub LoadSettings()
        If Not _settings Is Nothing Then
            b_Apply.ToolTip = My.Resources.Globals.ApplyButton
            b_Cancel.ToolTip = My.Resources.Globals.CancelButton

            ' A category not listed here, such as fxTypes.None, leaves the title unset and the
            ' combo empty, so SelectedIndex stays -1 and that is what the events send.
            Select Case Me._fxType
                Case fxTypes.BlackWhite
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Label_BlackAndWhite
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Grayscale
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_Bitonal1
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_Bitonal2

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    ' Setting the index fires cb_Options_SelectionChanged during construction, but
                    ' no handler can be attached to LoadImage yet, so that raise reaches no
                    ' listener.
                    cb_Options.SelectedIndex = 0
                Case fxTypes.SwapColors
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Lalbel_Colors
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Sepia
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_RGBtoBGR
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_RGBtoBRG
                    Dim item4 As New ComboBoxItem
                    item4.Content = My.Resources.EffectsWindow.Combo_RGBtoGBR
                    Dim item5 As New ComboBoxItem
                    item5.Content = My.Resources.EffectsWindow.Combo_RGBtoGRB
                    Dim item6 As New ComboBoxItem
                    item6.Content = My.Resources.EffectsWindow.Combo_RGBtoRBG
                    Dim item7 As New ComboBoxItem
                    item7.Content = My.Resources.EffectsWindow.Combo_Negative

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    cb_Options.Items.Add(item4)
                    cb_Options.Items.Add(item5)
                    cb_Options.Items.Add(item6)
                    cb_Options.Items.Add(item7)
                    cb_Options.SelectedIndex = 0
                Case fxTypes.Art
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Label_ArtEffects
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Watercolor
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_Sketch
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_Glas

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    cb_Options.SelectedIndex = 0
                Case fxTypes.Edges
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Label_Edges
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Relief
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_Emboss
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_Engrave
                    Dim item4 As New ComboBoxItem
                    item4.Content = My.Resources.EffectsWindow.Combo_EdgeEnhance
                    Dim item5 As New ComboBoxItem
                    item5.Content = My.Resources.EffectsWindow.Combo_Contour
                    Dim item6 As New ComboBoxItem
                    item6.Content = My.Resources.EffectsWindow.Combo_ConnectedContour

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    cb_Options.Items.Add(item4)
                    cb_Options.Items.Add(item5)
                    cb_Options.Items.Add(item6)
                    cb_Options.SelectedIndex = 0
                Case fxTypes.Blur
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Label_BlurSharpen
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Blur
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_Soften
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_Smooth
                    Dim item4 As New ComboBoxItem
                    item4.Content = My.Resources.EffectsWindow.Combo_Sharpen
                    Dim item5 As New ComboBoxItem
                    item5.Content = My.Resources.EffectsWindow.Combo_Dilate

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    cb_Options.Items.Add(item4)
                    cb_Options.Items.Add(item5)
                    cb_Options.SelectedIndex = 0
                Case fxTypes.SpecialFx
                    Me.l_fxName.Content = My.Resources.EffectsWindow.Label_SpecialEffects
                    Dim item1 As New ComboBoxItem
                    item1.Content = My.Resources.EffectsWindow.Combo_Fire
                    Dim item2 As New ComboBoxItem
                    item2.Content = My.Resources.EffectsWindow.Combo_Scanline
                    Dim item3 As New ComboBoxItem
                    item3.Content = My.Resources.EffectsWindow.Combo_MirrorRounded
                    Dim item4 As New ComboBoxItem
                    item4.Content = My.Resources.EffectsWindow.Combo_Pixelize
                    Dim item5 As New ComboBoxItem
                    item5.Content = My.Resources.EffectsWindow.Combo_Swirl
                    Dim item6 As New ComboBoxItem
                    item6.Content = My.Resources.EffectsWindow.Combo_Twirl
                    Dim item7 As New ComboBoxItem
                    item7.Content = My.Resources.EffectsWindow.Combo_EqualizeIntensity

                    cb_Options.Items.Add(item1)
                    cb_Options.Items.Add(item2)
                    cb_Options.Items.Add(item3)
                    cb_Options.Items.Add(item4)
                    cb_Options.Items.Add(item5)
                    cb_Options.Items.Add(item6)
                    cb_Options.Items.Add(item7)
                    cb_Options.SelectedIndex = 0
            End Select
        End If
    End Sub
#End Region

#Region "Make active / inactive"
    ''' <summary>
    ''' Toggles the panel. For example, when inactive with the third item selected, LoadImage goes
    ''' out with Option1 = 2 and KeepOpen False and the panel grows. When active, LoadImage carries
    ''' fxTypes.None and Option1 = 0 and the panel shrinks.
    ''' </summary>
    Private Sub myButton_MouseLeftButtonDown(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs) Handles myButton.MouseLeftButtonDown
        If Me.IsActive = False Then
            Dim fxOption1 As fxOptions
            fxOption1.Option1 = cb_Options.SelectedIndex
            RaiseEvent LoadImage(Me._fxType, fxOption1, False)
            Me.SetActive()
            Me.IsActive = True
        Else
            ' Option1 is set explicitly so the reset event always carries 0, whatever is selected.
            Dim fxOption2 As fxOptions
            fxOption2.Option1 = 0
            RaiseEvent LoadImage(fxTypes.None, fxOption2, False)
            Me.SetInactive()
            Me.IsActive = False
        End If
    End Sub

    ''' <summary>
    ''' Animates Height from its current value to 135 over half a second. Because From is read from
    ''' Height, a click during a running animation starts from wherever it has reached.
    ''' </summary>
    Private Sub SetActive()
        If Not _settings Is Nothing Then
            ' A fresh NameScope each time lets RegisterName succeed on repeated calls. Registering
            ' the same name twice in one scope throws.
            System.Windows.NameScope.SetNameScope(Me.userControl, New System.Windows.NameScope)
            Me.RegisterName(Me.userControl.Name, Me.userControl)
            Dim myDoubleAnimationHeight As New DoubleAnimation
            myDoubleAnimationHeight.From = Me.Height
            myDoubleAnimationHeight.To = 135
            myDoubleAnimationHeight.Duration = New Duration(TimeSpan.FromSeconds(0.5))
            Dim myStoryboard As New Storyboard
            myStoryboard.Children.Add(myDoubleAnimationHeight)
            Storyboard.SetTargetProperty(myDoubleAnimationHeight, New PropertyPath(System.Windows.FrameworkElement.HeightProperty))
            ' The storyboard finds its target by this registered name when it begins, which is why
            ' the name scope setup comes first.
            Storyboard.SetTargetName(myDoubleAnimationHeight, Me.userControl.Name)
            ' Begin(Me) resolves the target name in this control's scope. The default HoldEnd fill
            ' keeps the final height after the half second.
            myStoryboard.Begin(Me)

            Me.Cursor = System.Windows.Input.Cursors.Arrow

        End If
    End Sub

    ''' <summary>
    ''' Public so a parent can collapse this panel, but it only animates the height to 50. It does
    ''' not clear IsActive, so a caller collapsing the panel this way should keep that flag in step.
    ''' Otherwise the next header click would send the reset instead of activating.
    ''' </summary>
    Public Sub SetInactive()
        If Not _settings Is Nothing Then
            System.Windows.NameScope.SetNameScope(Me.userControl, New System.Windows.NameScope)
            Me.RegisterName(Me.userControl.Name, Me.userControl)
            Dim myDoubleAnimationHeight As New DoubleAnimation
            myDoubleAnimationHeight.From = Me.Height
            myDoubleAnimationHeight.To = 50
            myDoubleAnimationHeight.Duration = New Duration(TimeSpan.FromSeconds(0.5))
            Dim myStoryboard As New Storyboard
            myStoryboard.Children.Add(myDoubleAnimationHeight)
            Storyboard.SetTargetProperty(myDoubleAnimationHeight, New PropertyPath(System.Windows.FrameworkElement.HeightProperty))
            Storyboard.SetTargetName(myDoubleAnimationHeight, Me.userControl.Name)
            myStoryboard.Begin(Me)

            Me.Cursor = System.Windows.Input.Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Behaves like the active branch of the header click. It raises fxTypes.None with Option1 0,
    ''' then collapses and clears IsActive.
    ''' </summary>
    Private Sub b_Cancel_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles b_Cancel.Click
        Dim fxOption2 As fxOptions
        fxOption2.Option1 = 0
        RaiseEvent LoadImage(fxTypes.None, fxOption2, False)
        Me.SetInactive()
        Me.IsActive = False
    End Sub

    ''' <summary>
    ''' ApplyToImage is raised before the collapse, so handlers see the selected index while the
    ''' panel still reports IsActive True.
    ''' </summary>
    Private Sub b_Apply_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles b_Apply.Click
        Dim fxOption1 As fxOptions
        fxOption1.Option1 = cb_Options.SelectedIndex
        RaiseEvent ApplyToImage(Me._fxType, fxOption1)
        Me.SetInactive()
        Me.IsActive = False
    End Sub

    ''' <summary>
    ''' Fires on every option change, even when the panel is collapsed, sending the new index with
    ''' KeepOpen True. It is also raised by the initial SelectedIndex assignment in LoadSettings.
    ''' </summary>
    Private Sub cb_Options_SelectionChanged(sender As System.Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles cb_Options.SelectionChanged
        Dim fxOption1 As fxOptions
        fxOption1.Option1 = cb_Options.SelectedIndex
        RaiseEvent LoadImage(Me._fxType, fxOption1, True)
    End Sub

#End Region

End Class
