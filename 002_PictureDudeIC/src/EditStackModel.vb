''' <summary>
''' One step of the edit stack. EditMode says which step it is, and only that step's members are
''' set.
''' </summary>
Public Class EditStackModel

    Public Enum EditModes
        Resize
        Rotate
        Brightness
        Effects
        Watermark
        Crop
    End Enum

    Public Property EditMode As EditModes

    Public Property ResizeModeW As Integer
    Public Property ResizeModeH As Integer
    Public Property ResizeValueW As Integer
    Public Property ResizeValueH As Integer
    Public Property ResizeResolution As Integer

    Public Property RotateAngle As Integer
    Public Property RotateColor As System.Drawing.Color

    Public Property Brightness As Integer
    Public Property Contrast As Integer
    Public Property Saturation As Integer
    Public Property Gamma As Integer

    Public Property myfxList As ObjectModel.ObservableCollection(Of Enums.fxType)

    Public Property Watermark_Text As String
    Public Property Watermark_TextPosition As WatermarkPlace
    Public Property Watermark_Font_Size As Integer
    Public Property Watermark_Font_Style As String
    Public Property Watermark_Font_Color As System.Drawing.Color

    ''' <summary>w, x, y, z, as the profile's crop element gives them.</summary>
    Public Property Crop As Integer()
End Class
