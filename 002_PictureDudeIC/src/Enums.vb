''' <summary>
''' A module's members can be named plainly or through the module, so fxTypes and Enums.fxType both
''' resolve here.
''' </summary>
Public Module Enums

    ''' <summary>
    ''' The single effects, in the order of EffectsControl's lists; profiles.xml's effectslist holds
    ''' their numbers. Each name is also its caption's key in My.Resources.EffectsWindow, after
    ''' "Combo_".
    ''' </summary>
    Public Enum fxType
        Grayscale
        Bitonal1
        Bitonal2
        Sepia
        RGBtoBGR
        RGBtoBRG
        RGBtoGBR
        RGBtoGRB
        RGBtoRBG
        Negative
        Watercolor
        Sketch
        Glas
        Relief
        Emboss
        Engrave
        EdgeEnhance
        Contour
        ConnectedContour
        Blur
        Soften
        Smooth
        Sharpen
        Dilate
        Fire
        Scanline
        MirrorRounded
        Pixelize
        Swirl
        Twirl
        EqualizeIntensity
    End Enum

    ''' <summary>
    ''' The panels of the effects window, each one EffectsControl. None clears the preview.
    ''' </summary>
    Public Enum fxTypes
        None
        BlackWhite
        SwapColors
        Art
        Edges
        Blur
        SpecialFx
    End Enum

    ''' <summary>
    ''' Option1 is the index of the effect in its panel's list.
    ''' </summary>
    Public Structure fxOptions
        Public Option1 As Integer
    End Structure

    ''' <summary>
    ''' Row by row, three to a row, so a value's row is value \ 3 and its column value Mod 3.
    ''' </summary>
    Public Enum WatermarkPlace
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        Center
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
End Module
