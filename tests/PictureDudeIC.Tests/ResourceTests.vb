Imports System.Reflection
Imports PictureDudeIC

''' <summary>
''' Every designer class reads its strings from a resx embedded under the name it asks for; a
''' missing resx, or one embedded under another name, gives Nothing.
''' </summary>
Public Class ResourceTests

    ''' <summary>
    ''' Localization.Localize sits outside My.Resources but follows the same designer pattern.
    ''' </summary>
    <Theory>
    <InlineData("PictureDudeIC.My.Resources.Globals")>
    <InlineData("PictureDudeIC.My.Resources.AboutDialog")>
    <InlineData("PictureDudeIC.My.Resources.WatermarkWindow")>
    <InlineData("PictureDudeIC.My.Resources.Colormodes")>
    <InlineData("PictureDudeIC.My.Resources.EditSaturnationWindow")>
    <InlineData("PictureDudeIC.My.Resources.EffectsWindow")>
    <InlineData("PictureDudeIC.My.Resources.ExifDialog")>
    <InlineData("PictureDudeIC.Localization.Localize")>
    Public Sub EveryPropertyReturnsText(ByVal designer As String)
        ' Passing True makes GetType throw for a wrong type name instead of returning Nothing.
        Dim t As Type = GetType(ProfileHelper).Assembly.GetType(designer, True)
        ' Designer properties are Friend Shared, hence NonPublic and Static. The String filter
        ' leaves out members of other types, such as the resource manager and the culture.
        Dim props = t.GetProperties(BindingFlags.Static Or BindingFlags.NonPublic).Where(Function(p) p.PropertyType Is GetType(String)).ToList()
        ' Stops the loop from passing with nothing to check if the filter matches no property.
        Assert.NotEmpty(props)
        For Each p As PropertyInfo In props
            ' The message names the failing property.
            Assert.False(String.IsNullOrEmpty(CStr(p.GetValue(Nothing))), designer & "." & p.Name)
        Next
    End Sub

    <Fact>
    Public Sub SupportedFileFormatsIsADialogFilterOfTheSupportedTypes()
        ' A file-dialog filter is written "description|patterns". Exactly two parts means it holds
        ' a single entry.
        Dim parts As String() = PictureDudeIC.My.Resources.Globals.SupportedFileFormats.Split("|"c)
        Assert.Equal(2, parts.Length)
        ' The patterns are separated by ';' and each looks like "*.ext". Substring(1) drops the
        ' '*', leaving the dotted extension that IsSupportedFileFormat takes.
        Assert.All(parts(1).Split(";"c), Sub(pattern) Assert.True(Helper.IsSupportedFileFormat(pattern.Substring(1)), pattern))
    End Sub
End Class
