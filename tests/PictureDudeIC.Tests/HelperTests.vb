Imports PictureDudeIC

Public Class HelperTests

    <Theory>
    <InlineData(".jpg", True)>
    <InlineData(".JPEG", True)>
    <InlineData(".Tiff", True)>
    <InlineData(".xbm", True)>
    <InlineData(".txt", False)>
    <InlineData("", False)>
    Public Sub IsSupportedFileFormatTakesImageTypesInAnyCase(ByVal extension As String, ByVal supported As Boolean)
        ' The extension includes its leading dot, and case is ignored. An empty string is not
        ' supported.
        Assert.Equal(supported, Helper.IsSupportedFileFormat(extension))
    End Sub

    <Fact>
    Public Sub WithoutLicenceNoFeatureIsAllowed()
        ' Expects HasLic to be False. CheckTrial then refuses both the open-file and open-folder
        ' features.
        Assert.False(Helper.HasLic())
        Assert.False(Helper.CheckTrial(Impressions.Products.PictureDude.Activation.ProductFeatureCodes.idOpenFile))
        Assert.False(Helper.CheckTrial(Impressions.Products.PictureDude.Activation.ProductFeatureCodes.idOpenFolder))
    End Sub
End Class
