''' <summary>
''' Shows the details of one EXIF tag entry that are handed in at construction: tag group, EXIF
''' group, image tag, item count and length. The up, down and remove buttons only raise PushMeUp,
''' PushMeDown or RemoveMe with the control itself as sender, so whatever holds these items does the
''' reordering or removal. When the control loads, its buttons and captions get localized text from
''' resources and the stored values are copied into the value labels. The properties are plain
''' auto-properties, so setting one after loading does not by itself refresh its label.
''' </summary>
Public Class ExifItemControl
    Public Event PushMeUp(ByVal sender As Object)
    Public Event PushMeDown(ByVal sender As Object)
    Public Event RemoveMe(ByVal sender As Object)

    ''' <summary>
    ''' Only stores the arguments; none of the named elements are touched here, and the labels are
    ''' filled from these values in the Loaded handler.
    ''' </summary>
    Public Sub New(ByVal taggroup As String, ByVal exifgroup As String, ByVal property_tag As String, ByVal ITEMCOUNT As Integer, ByVal Length As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.TagGroup = taggroup
        Me.ExifGroup = exifgroup
        ImageTag = property_tag
        Me.ItemCount = ITEMCOUNT
        Me.Length = Length

    End Sub

    Public Property TagGroup As String
    Public Property ExifGroup As String
    Public Property ImageTag As String
    Public Property ItemCount As Integer
    Public Property Length As Long

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        ' Passing Me lets one handler shared by several items tell which item asked to be removed.
        RaiseEvent RemoveMe(Me)
    End Sub

    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click
        RaiseEvent PushMeUp(Me)
    End Sub

    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click
        RaiseEvent PushMeDown(Me)
    End Sub

    Private Sub ExifItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        'translate values
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp
        l_Title.Content = My.Resources.Globals.ButtonExifGeneral
        l_Exifgroup.Content = My.Resources.ExifDialog.ListExifGroup & ":"
        ' Each value label gets a "..." placeholder here, which the assignments below replace with
        ' the stored values.
        l_ExifgroupValue.Content = "..."
        l_Length.Content = My.Resources.ExifDialog.ListExifTagLength & ":"
        l_Lengthvalue.Content = "..."
        l_ItemCount.Content = My.Resources.ExifDialog.ListExifItemsCount & ":"
        l_ItemCountvalue.Content = "..."
        l_ImageTag.Content = My.Resources.ExifDialog.ListExifImagetag & ":"
        l_ImageTagvalue.Content = "..."
        l_Taggroup.Content = My.Resources.ExifDialog.ListExifTaggroup & ":"
        l_Taggroupvalue.Content = "..."

        'do not load Exif data from file but display only values

        l_ExifgroupValue.Content = ExifGroup
        ' Length and ItemCount are numeric and appear as their default string form.
        l_Lengthvalue.Content = Length
        l_ItemCountvalue.Content = ItemCount
        l_ImageTagvalue.Content = ImageTag
        l_Taggroupvalue.Content = TagGroup

    End Sub

End Class
