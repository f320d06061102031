''' <summary>
''' A colour mode as the file format panel lists it: its caption, and its number as the Tag.
''' </summary>
Public Class pdColormodes

    ''' <summary>
    ''' Name is the caption the file format panel shows. TagID is the mode's number, which the panel
    ''' keeps as the item's Tag.
    ''' </summary>
    Public ReadOnly Property Name As String
    Public ReadOnly Property TagID As Integer

    Public Sub New(ByVal mode As PropFileformatControl.Colormodes)
        ' The enum value converts implicitly to its number. For example, the third member listed
        ' below would give 2 if the enum declares its members in that order.
        TagID = mode
        ' Each caption is read from My.Resources.Colormodes when the object is built, so it
        ' follows the culture in effect at that time. A mode without a case here leaves Name as
        ' Nothing.
        Select Case mode
            Case PropFileformatControl.Colormodes.KeepOriginal : Name = My.Resources.Colormodes.Keep
            Case PropFileformatControl.Colormodes.Bitmap : Name = My.Resources.Colormodes.Bitmap
            Case PropFileformatControl.Colormodes.GrayScale : Name = My.Resources.Colormodes.Grayscale
            Case PropFileformatControl.Colormodes.RGBColorIndexed : Name = My.Resources.Colormodes.ColorIndexed
            Case PropFileformatControl.Colormodes.RGBColor16 : Name = My.Resources.Colormodes.HiColor
            Case PropFileformatControl.Colormodes.RGBColor24 : Name = My.Resources.Colormodes.TrueColor24
            Case PropFileformatControl.Colormodes.RGBColor32 : Name = My.Resources.Colormodes.TrueColor32
            Case PropFileformatControl.Colormodes.RGBColor48 : Name = My.Resources.Colormodes.TrueColor48
            Case PropFileformatControl.Colormodes.ARGBColor32 : Name = My.Resources.Colormodes.TrueColor32wTrans
            Case PropFileformatControl.Colormodes.ARGBColor64 : Name = My.Resources.Colormodes.TrueColor64wTrans
            Case PropFileformatControl.Colormodes.CMYK : Name = My.Resources.Colormodes.CMYK
        End Select
    End Sub
End Class
