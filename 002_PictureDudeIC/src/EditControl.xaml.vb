' Builds an ordered list of image-edit steps as child controls of ContentStack. Each toolbar
' button adds one step item, and Name acts as the key that limits resize, rotate, crop and
' brightness to one item each. The brightness, effects and watermark buttons first open a modal
' dialog on the first file in Settings.ListOfFiles, and the dialog's event then supplies the
' item's values. Every item raises RemoveMe, PushMeDown and PushMeUp, which RemoveItem,
' PushItemDown and PushItemUp handle by editing ContentStack.Children, so the children's order is
' the step order. SetBusy is raised before each dialog opens and SetReady after it unloads.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Collections.ObjectModel
Imports System.Runtime.InteropServices

''' <summary>
''' Interaction logic for EditControl.xaml
''' </summary>
Partial Public Class EditControl

    ''' <summary>
    ''' Raised around each modal dialog so the hosting window can switch into busy mode and back
    ''' again.
    ''' </summary>
    Public Event SetBusy()
    Public Event SetReady()

    ''' <summary>
    ''' Adds a resize step only if no child is named "ResizeItem", so repeated clicks never create
    ''' duplicates. Tag holds the localized caption for the item.
    ''' </summary>
    Private Sub b_Resize_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Resize.Click
        Dim cnt As Int32 = (From item As Control In ContentStack.Children Where item.Name = "ResizeItem").Count
        If cnt = 0 Then
            Dim c As New ResizeItemControl
            c.Name = "ResizeItem"
            c.Tag = My.Resources.Globals.ButtonResize
            ' All three handlers must be wired, otherwise the item's remove and move buttons would
            ' have no effect on ContentStack.
            AddHandler c.RemoveMe, AddressOf RemoveItem
            AddHandler c.PushMeDown, AddressOf PushItemDown
            AddHandler c.PushMeUp, AddressOf PushItemUp
            ContentStack.Children.Add(c)
        End If
    End Sub

    ''' <summary>
    ''' Same single-instance rule as resize, keyed on the name "RotateItem".
    ''' </summary>
    Private Sub b_Rotate_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Rotate.Click
        Dim cnt As Int32 = (From item As Control In ContentStack.Children Where item.Name = "RotateItem").Count
        If cnt = 0 Then
            Dim c As New RotateItemControl
            c.Name = "RotateItem"
            c.Tag = My.Resources.Globals.ButtonRotate
            AddHandler c.RemoveMe, AddressOf RemoveItem
            AddHandler c.PushMeDown, AddressOf PushItemDown
            AddHandler c.PushMeUp, AddressOf PushItemUp
            ContentStack.Children.Add(c)
        End If
    End Sub

    Private Sub b_Brightness_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Brightness.Click
        ' The dialogs need a real image to preview, so they refuse to open when no files are
        ' selected.
        If Settings.ListOfFiles.Count = 0 Then
            MessageBox.Show(My.Resources.Globals.NoFilesSelected, "", MessageBoxButton.OK, MessageBoxImage.Warning)
            Exit Sub
        End If
        RaiseEvent SetBusy()
        ' Only the first selected file is previewed, and the chosen settings are later applied as
        ' one step.
        Dim BW As New BrightnessWindow(Settings.ListOfFiles(0).FilePath)
        AddHandler BW.SetBCSG, AddressOf SetBCSG
        ' Window.Unloaded passes sender and args, while DoSetReady takes none. VB's relaxed
        ' delegate conversion allows this, and it pairs each SetBusy with a SetReady.
        AddHandler BW.Unloaded, AddressOf Me.DoSetReady
        ' ShowDialog blocks until the window closes. SetBCSG may therefore run during the dialog,
        ' before this call returns.
        BW.ShowDialog()
    End Sub

    ''' <summary>
    ''' Receives the four values from BrightnessWindow. The first call adds the item and later calls
    ''' overwrite it in place, so after (10,0,0,0) and then (20,0,0,0) there is still one item, with
    ''' Brightness 20.
    ''' </summary>
    Private Sub SetBCSG(ByVal brightness As Integer, ByVal contrast As Integer, ByVal saturation As Integer, ByVal gamma As Integer)
        Dim cnt As Int32 = (From item As Control In ContentStack.Children Where item.Name = "BrightnessItem").Count
        If cnt = 0 Then
            Dim BrightnessItem As New BrightnessItemControl
            BrightnessItem.Name = "BrightnessItem"
            BrightnessItem.Tag = My.Resources.Globals.ButtonExposure
            BrightnessItem.Brightness = brightness
            BrightnessItem.Contrast = contrast
            BrightnessItem.Saturation = saturation
            BrightnessItem.Gamma = gamma
            AddHandler BrightnessItem.RemoveMe, AddressOf RemoveItem
            AddHandler BrightnessItem.PushMeDown, AddressOf PushItemDown
            AddHandler BrightnessItem.PushMeUp, AddressOf PushItemUp
            ContentStack.Children.Add(BrightnessItem)
        Else
            ' SingleOrDefault finds exactly one match here, because the count is nonzero and this
            ' method never adds a second item with this name.
            Dim searchitem = (From item As Control In ContentStack.Children Where item.Name = "BrightnessItem").SingleOrDefault
            Dim bright As BrightnessItemControl = DirectCast(searchitem, BrightnessItemControl)
            bright.Brightness = brightness
            bright.Contrast = contrast
            bright.Saturation = saturation
            bright.Gamma = gamma
        End If
    End Sub

    ''' <summary>
    ''' sender is the item that raised RemoveMe. Removing it also frees its Name, so the matching
    ''' button can add the step again.
    ''' </summary>
    Public Sub RemoveItem(ByVal sender As Object)
        ContentStack.Children.Remove(sender)
    End Sub

    ''' <summary>
    ''' Same single-instance rule, keyed on the name "CropItem".
    ''' </summary>
    Private Sub b_Crop_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Crop.Click
        Dim cnt As Int32 = (From item As Control In ContentStack.Children Where item.Name = "CropItem").Count
        If cnt = 0 Then
            Dim c As New CropItemControl
            c.Name = "CropItem"
            c.Tag = My.Resources.Globals.ButtonCrop
            AddHandler c.RemoveMe, AddressOf RemoveItem
            AddHandler c.PushMeDown, AddressOf PushItemDown
            AddHandler c.PushMeUp, AddressOf PushItemUp
            ContentStack.Children.Add(c)
        End If
    End Sub

    Private Sub b_Effects_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Effects.Click
        If Settings.ListOfFiles.Count = 0 Then
            MessageBox.Show(My.Resources.Globals.NoFilesSelected, "", MessageBoxButton.OK, MessageBoxImage.Warning)
            Exit Sub
        End If
        RaiseEvent SetBusy()
        Dim F As New EffectsWindow(Settings.ListOfFiles(0).FilePath)
        AddHandler F.SetFxList, AddressOf SetEffects
        AddHandler F.Unloaded, AddressOf Me.DoSetReady
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' No name check is made here, so each time the dialog raises SetFxList another effects item is
    ''' added, all sharing the name "EffectsItem".
    ''' </summary>
    Private Sub SetEffects(ByVal fxList As ObservableCollection(Of String), ByVal fxList2 As ObservableCollection(Of Enums.fxType))
        Dim c As New EffectsItemControl(fxList, fxList2)
        c.Name = "EffectsItem"
        c.Tag = My.Resources.Globals.ButtonEffects
        AddHandler c.RemoveMe, AddressOf RemoveItem
        AddHandler c.PushMeDown, AddressOf PushItemDown
        AddHandler c.PushMeUp, AddressOf PushItemUp
        ContentStack.Children.Add(c)
    End Sub


    Private Sub b_Watermark_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles b_Watermark.Click
        If Settings.ListOfFiles.Count = 0 Then
            MessageBox.Show(My.Resources.Globals.NoFilesSelected, "", MessageBoxButton.OK, MessageBoxImage.Warning)
            Exit Sub
        End If
        RaiseEvent SetBusy()
        Dim F As New WatermarkWindow(Settings.ListOfFiles(0).FilePath, False)
        AddHandler F.SetWatermark, AddressOf SetWatermark
        AddHandler F.Unloaded, AddressOf Me.DoSetReady
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Like SetEffects, this adds a new item on every call, even if a watermark item already
    ''' exists.
    ''' </summary>
    Private Sub SetWatermark(ByVal Watermarktext As String, ByVal Watermarkposition As WatermarkPlace, ByVal Fontsize As Integer, ByVal Fontfamily As String, ByVal myColor As System.Drawing.Color)
        Dim C As New WatermarkItemControl(Watermarktext, Watermarkposition, Fontsize, Fontfamily, myColor)
        C.Name = "WatermarkItem"
        C.Tag = My.Resources.Globals.ButtonWatermark
        ' The summary labels are filled here from the same values given to the constructor.
        C.l_WatermarkTextValue.Content = Watermarktext
        C.l_TextpositionValue.Content = Watermarkposition.ToString
        C.l_FontstyleValue.Content = Fontfamily
        C.l_FontsizeValue.Content = Fontsize.ToString
        ' System.Drawing.Color.ToString gives text of the form "Color [Red]" or "Color [A=…, R=…,
        ' G=…, B=…]", not a hex code.
        C.l_FontcolorValue.Content = myColor.ToString
        AddHandler C.RemoveMe, AddressOf RemoveItem
        AddHandler C.PushMeDown, AddressOf PushItemDown
        AddHandler C.PushMeUp, AddressOf PushItemUp
        ContentStack.Children.Add(C)
    End Sub

    'Callbacks for the child window, sets app window back to ready mode
    Private Sub DoSetReady()
        RaiseEvent SetReady()
    End Sub

    ''' <summary>
    ''' Moves sender one place later. With [A,B,C], moving C (index 2) stops at the guard because 2
    ''' &gt;= 3-1.
    ''' </summary>
    Public Sub PushItemDown(ByVal sender As Object)
        Dim index As Int32 = ContentStack.Children.IndexOf(sender)
        If index >= ContentStack.Children.Count - 1 Then Exit Sub 'cant get past last one
        Dim MovingElement As Control
        MovingElement = ContentStack.Children(index)
        ' After RemoveAt the later items shift left, so inserting at index+1 puts the element
        ' after its old neighbour: moving A in [A,B,C] gives [B,C], then [B,A,C].
        ContentStack.Children.RemoveAt(index)
        ContentStack.Children.Insert(index + 1, MovingElement)
    End Sub

    ''' <summary>
    ''' Moves sender one place earlier. With [A,B,C], moving C (index 2) gives [A,B] and then,
    ''' inserted at 1, [A,C,B].
    ''' </summary>
    Public Sub PushItemUp(ByVal sender As Object)
        Dim index As Int32 = ContentStack.Children.IndexOf(sender)
        If index <= 0 Then Exit Sub 'cant get past 0
        Dim MovingElement As Control
        MovingElement = ContentStack.Children(index)
        ContentStack.Children.RemoveAt(index)
        ContentStack.Children.Insert(index - 1, MovingElement)
    End Sub

    ''' <summary>
    ''' Button captions and tooltips come from the resource strings, so they follow the current UI
    ''' culture when the control first loads.
    ''' </summary>
    Private Sub EditControl_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded
        b_Brightness.ToolTip = My.Resources.Globals.ButtonExposure
        b_Brightness.Content = My.Resources.Globals.ButtonExposure
        b_Crop.ToolTip = My.Resources.Globals.ButtonCrop
        b_Crop.Content = My.Resources.Globals.ButtonCrop
        b_Effects.ToolTip = My.Resources.Globals.ButtonEffects
        b_Effects.Content = My.Resources.Globals.ButtonEffects
        b_Resize.ToolTip = My.Resources.Globals.ButtonResize
        b_Resize.Content = My.Resources.Globals.ButtonResize
        b_Rotate.ToolTip = My.Resources.Globals.ButtonRotate
        b_Rotate.Content = My.Resources.Globals.ButtonRotate
        b_Watermark.ToolTip = My.Resources.Globals.ButtonWatermark
        b_Watermark.Content = My.Resources.Globals.ButtonWatermark
    End Sub

    ''' <summary>
    ''' Repeats the Loaded assignments so a caller can refresh the captions after a language change.
    ''' Tags on items already in ContentStack keep the text from when they were added.
    ''' </summary>
    Public Sub ReloadLanguage()
        b_Brightness.ToolTip = My.Resources.Globals.ButtonExposure
        b_Brightness.Content = My.Resources.Globals.ButtonExposure
        b_Crop.ToolTip = My.Resources.Globals.ButtonCrop
        b_Crop.Content = My.Resources.Globals.ButtonCrop
        b_Effects.ToolTip = My.Resources.Globals.ButtonEffects
        b_Effects.Content = My.Resources.Globals.ButtonEffects
        b_Resize.ToolTip = My.Resources.Globals.ButtonResize
        b_Resize.Content = My.Resources.Globals.ButtonResize
        b_Rotate.ToolTip = My.Resources.Globals.ButtonRotate
        b_Rotate.Content = My.Resources.Globals.ButtonRotate
        b_Watermark.ToolTip = My.Resources.Globals.ButtonWatermark
        b_Watermark.Content = My.Resources.Globals.ButtonWatermark
    End Sub
End Class
