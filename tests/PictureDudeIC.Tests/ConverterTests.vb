Imports PictureDudeIC

''' <summary>
''' pdConverter keeps its resolution in shared fields, as ResizeItemControl sets them, so these
''' tests run one after another.
''' </summary>
<Collection("pdConverter")>
Public Class ConverterTests

    <Fact>
    Public Sub ConvertsBetweenPixelInchPointAndCmBothWays()
        ' At 300 px per inch, 2 in gives 600 px. With 72 pt per inch, 2 in gives 144 pt, and with
        ' 2.54 cm per inch it gives 5.08 cm.
        pdConverter.Resolution = 300
        pdConverter.ResolutionToInches = True
        Assert.Equal(600, pdConverter.inchTopixel(2), 6)
        Assert.Equal(2, pdConverter.pixelToinch(600), 6)
        Assert.Equal(144, pdConverter.inchTopoint(2), 6)
        Assert.Equal(2, pdConverter.pointToinch(144), 6)
        Assert.Equal(5.08, pdConverter.inchTocm(2), 6)
        Assert.Equal(2, pdConverter.cmToinch(5.08), 6)
        ' 72 pt is 1 in, which is 300 px at this resolution.
        Assert.Equal(300, pdConverter.pointTopixel(72), 6)
        Assert.Equal(72, pdConverter.pixelTopoint(300), 6)
        Assert.Equal(300, pdConverter.cmTopixel(2.54), 6)
        Assert.Equal(2.54, pdConverter.pixelTocm(300), 6)
        Assert.Equal(72, pdConverter.cmTopoint(2.54), 6)
        Assert.Equal(2.54, pdConverter.pointTocm(72), 6)
    End Sub

    <Fact>
    Public Sub ResolutionPerCmIsScaledToPerInch()
        ' With ResolutionToInches False, 100 is read as pixels per cm. That means 254 px per inch
        ' (100 × 2.54), while cm to px stays 100.
        pdConverter.Resolution = 100
        pdConverter.ResolutionToInches = False
        Assert.Equal(254, pdConverter.inchTopixel(1), 6)
        Assert.Equal(100, pdConverter.cmTopixel(1), 6)
        Assert.Equal(1, pdConverter.pixelTocm(100), 6)
        ' The shared flag outlives this test, so it is put back for later tests in the collection.
        pdConverter.ResolutionToInches = True
    End Sub
End Class
