''' <summary>
''' Converts lengths between pixel, inch, point and cm. An inch holds 72 points and 2.54 cm, and
''' Resolution pixels, or Resolution × 2.54 pixels when the resolution is given per cm.
''' </summary>
Module pdConverter

    ''' <summary>
    ''' Module fields have one copy for the whole program. Changing Resolution or ResolutionToInches
    ''' changes every later pixel conversion. At the default of 72 per inch, one pixel equals one
    ''' point.
    ''' </summary>
    Public Resolution As Integer = 72
    Public ResolutionToInches As Boolean = True

    Private Function PixelsPerInch() As Double
        ' Worked example: with Resolution 100 per cm, this returns 254 pixels per inch, so
        ' pixelTocm(254) gives 1 inch, which is 2.54 cm.
        If ResolutionToInches Then Return Resolution
        Return Resolution * 2.54
    End Function

    Public Function pixelToinch(ByVal pixel As Double) As Double
        ' With Resolution 0, PixelsPerInch is 0.0, so this Double division gives Infinity, or NaN
        ' for 0 pixels, rather than throwing.
        Return pixel / PixelsPerInch()
    End Function

    Public Function inchTopixel(ByVal inch As Double) As Double
        Return inch * PixelsPerInch()
    End Function

    Public Function pointToinch(ByVal point As Double) As Double
        Return point / 72
    End Function

    Public Function inchTopoint(ByVal inch As Double) As Double
        Return inch * 72
    End Function

    Public Function cmToinch(ByVal cm As Double) As Double
        Return cm / 2.54
    End Function

    Public Function inchTocm(ByVal inch As Double) As Double
        Return inch * 2.54
    End Function

    ''' <summary>
    ''' Point and cm conversions pass through inches. For example, at 300 per inch, pointTopixel(36)
    ''' is 0.5 inch × 300, which is 150 pixels.
    ''' </summary>
    Public Function pointTopixel(ByVal point As Double) As Double
        Return inchTopixel(pointToinch(point))
    End Function

    Public Function cmTopixel(ByVal cm As Double) As Double
        Return inchTopixel(cmToinch(cm))
    End Function

    Public Function pixelTopoint(ByVal pixel As Double) As Double
        Return inchTopoint(pixelToinch(pixel))
    End Function

    Public Function cmTopoint(ByVal cm As Double) As Double
        Return inchTopoint(cmToinch(cm))
    End Function

    Public Function pixelTocm(ByVal pixel As Double) As Double
        Return inchTocm(pixelToinch(pixel))
    End Function

    Public Function pointTocm(ByVal point As Double) As Double
        Return inchTocm(pointToinch(point))
    End Function
End Module
