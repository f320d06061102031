' ProfileHelper loads a named profile from profiles.xml in the user's documents folder, turns each
' of its items into an EditStackModel appended to the shared Settings.EditStack, and copies the
' matching file format options into Settings' shared fields. The comma-word helpers split the
' stored effects list into single values. Settings holds the state shared across the application:
' the file list, the edit stack, the format options, license values and paths. ReadProfile only
' appends to EditStack and never clears it, so the stack keeps whatever it held before the call.
Imports Impressions.Products.PictureDude.Activation
Imports System

Public Class ProfileHelper

    ''' <summary>
    ''' Always returns True; a missing file throws from XDocument.Load, and a missing attribute
    ''' throws when its Value is read.
    ''' </summary>
    Public Function ReadProfile(ByVal ID As String) As Boolean

        ' load profile
        Dim Prof As XDocument = XDocument.Load(Settings.myProfileFilePath & "profiles.xml")

        ' read selected profile
        Dim MyProfileItems = From Template In Prof.Descendants("profilesCollection").Descendants("profile").Descendants("profileitems") Where Template.Attribute("ID").Value = ID

        ' Takes the children of every profileitems element whose ID matches, so items of several
        ' profiles sharing one ID are all appended, in document order.
        For Each Item As XElement In MyProfileItems.Elements

            ' reading resize
            Select Case Item.Name
                ' The String converts to an XName with no namespace, and an element whose name
                ' matches no case adds nothing.
                Case "resize"

                    ' The control is built only to fill its fields and reuse its pixel and
                    ' resolution conversions; it is not added to any parent here.
                    Dim x As ResizeItemControl = New ResizeItemControl
                    x.Name = "resize"
                    x.Tag = "resizeProfile"
                    ' CInt throws on text that is not numeric, so one bad attribute aborts the
                    ' whole load with earlier items already added.
                    x.cb_Width.SelectedIndex = CInt(Item.Attribute("WidthMode").Value)
                    x.cb_Height.SelectedIndex = CInt(Item.Attribute("HeightMode").Value)
                    x.tb_Width.Text = Item.Attribute("WidthValue").Value
                    x.tb_Height.Text = Item.Attribute("HeightValue").Value
                    x.cb_ResolutionMeassure.SelectedIndex = CInt(Item.Attribute("ResolutionMeassure").Value)
                    x.tb_Resolution.Text = Item.Attribute("ResolutionValue").Value

                    Dim Stack As EditStackModel = New EditStackModel()
                    Stack.EditMode = EditStackModel.EditModes.Resize
                    Stack.ResizeModeH = x.cb_Height.SelectedIndex
                    Stack.ResizeModeW = x.cb_Width.SelectedIndex
                    ' Heights and widths are taken from the control after its fields are set, so
                    ' the stored values come from its conversion, not from the raw attribute text.
                    Stack.ResizeValueH = x.GetHeightPixel
                    Stack.ResizeValueW = x.GetWidthPixel
                    Stack.ResizeResolution = x.GetResolution
                    Settings.EditStack.Add(Stack)

                    ' reading rotate
                Case "rotate"

                    Dim Stack As EditStackModel = New EditStackModel()
                    Stack.EditMode = EditStackModel.EditModes.Rotate
                    Stack.RotateAngle = CInt(Item.Attribute("angle").Value)
                    ' FromArgb takes alpha first, and each part must lie between 0 and 255 or it
                    ' throws.
                    Stack.RotateColor = System.Drawing.Color.FromArgb(CInt(Item.Attribute("A").Value), CInt(Item.Attribute("R").Value), CInt(Item.Attribute("G").Value), CInt(Item.Attribute("B").Value))
                    Settings.EditStack.Add(Stack)

                    ' reading brightnessState
                Case "brightness"

                    Dim Stack As EditStackModel = New EditStackModel()
                    Stack.EditMode = EditStackModel.EditModes.Brightness
                    Stack.Brightness = CInt(Item.Attribute("brightness").Value)
                    Stack.Contrast = CInt(Item.Attribute("contrast").Value)
                    Stack.Gamma = CInt(Item.Attribute("gamma").Value)
                    Stack.Saturation = CInt(Item.Attribute("saturation").Value)
                    Settings.EditStack.Add(Stack)

                    ' reading effects
                Case "effects"

                    Dim EffectsList As ObjectModel.ObservableCollection(Of Enums.fxType) = New ObjectModel.ObservableCollection(Of Enums.fxType)

                    ' The upper bound is evaluated once; an empty list gives 0 words, so the loop
                    ' is skipped and the stack gets an empty effects list.
                    For i As Integer = 1 To CountCSWords(Item.Attribute("effectslist").Value)
                        ' GetCSWord returns the trimmed word as an Object, which is converted
                        ' implicitly to Enums.fxType when added.
                        EffectsList.Add(GetCSWord(Item.Attribute("effectslist").Value, i))
                    Next

                    Dim Stack As EditStackModel = New EditStackModel()
                    Stack.EditMode = EditStackModel.EditModes.Effects
                    Stack.myfxList = EffectsList
                    Settings.EditStack.Add(Stack)

                    ' reading watermark
                Case "watermark"

                    Dim Stack As EditStackModel = New EditStackModel
                    Stack.EditMode = EditStackModel.EditModes.Watermark
                    Stack.Watermark_Font_Color = System.Drawing.Color.FromArgb(CInt(Item.Attribute("A").Value), CInt(Item.Attribute("R").Value), CInt(Item.Attribute("G").Value), CInt(Item.Attribute("B").Value))
                    Stack.Watermark_Font_Size = CInt(Item.Attribute("size").Value)
                    Stack.Watermark_Font_Style = Item.Attribute("font").Value
                    Stack.Watermark_Text = Item.Attribute("text").Value
                    Stack.Watermark_TextPosition = CInt(Item.Attribute("place").Value)
                    Settings.EditStack.Add(Stack)


                    ' reading crop
                Case "crop"
                    Dim Stack As EditStackModel = New EditStackModel
                    Stack.EditMode = EditStackModel.EditModes.Crop
                    ' The array keeps the attribute order w, x, y, z.
                    Stack.Crop = {CInt(Item.Attribute("w").Value), CInt(Item.Attribute("x").Value), CInt(Item.Attribute("y").Value), CInt(Item.Attribute("z").Value)}
                    Settings.EditStack.Add(Stack)

            End Select

        Next

        ' get specific fileformats profile
        Dim MyFileformatProfile = (From Template In Prof.Descendants("fileformatsCollection").Descendants("fileformatprofile").Descendants("fileformat") Where Template.Attribute("ID").Value = ID
                                   Select Mode = Template.Attribute("Mode").Value,
                                          CompressTIFF = Template.Attribute("CompressTIFF").Value,
                                          CompressEXR = Template.Attribute("CompressEXR").Value,
                                          CompressJPEG = Template.Attribute("CompressJPEG").Value,
                                          Colormode = Template.Attribute("Colormode").Value).FirstOrDefault

        ' FirstOrDefault yields Nothing when no fileformat matches the ID, and then the format
        ' fields keep their previous values.
        If Not MyFileformatProfile Is Nothing Then

            ' The selected values are attribute strings, converted implicitly to the enum and
            ' Integer types of the target fields.
            Settings.FileformatMode = MyFileformatProfile.Mode

            Settings.CompressJPEG = MyFileformatProfile.CompressJPEG

            Settings.CompressEXR = MyFileformatProfile.CompressEXR

            Settings.CompressTIFF = MyFileformatProfile.CompressTIFF

            Settings.myColormode = MyFileformatProfile.Colormode

        End If

        Return True

    End Function

    ' counts the words of a comma separated string
    Public Function CountCSWords(ByVal S As String) As Integer
        ' Counts commas plus one, so "a,b,,c" gives 4 and "a," gives 2, because empty words count.
        Dim Count As Integer
        Dim Pos As Integer

        ' Or does not short-circuit, but both tests are harmless here; Nothing has length 0 and
        ' yields 0.
        If Not VarType(S) = VariantType.String Or Len(S) = 0 Then
            CountCSWords = 0
        Else
            Count = 1
            ' InStr is 1-based and returns 0 when no comma is left, which ends the loop.
            Pos = InStr(S, ",")
            Do While Pos > 0
                Count = Count + 1
                Pos = InStr(Pos + 1, S, ",")
            Loop
            CountCSWords = Count
        End If
    End Function

    ' returns the word at the given position of a comma separated string
    Public Function GetCSWord(ByVal S As String, ByVal Indx As Integer) As Object
        Dim Count As Integer
        Dim SPos As Integer
        Dim EPos As Integer
        Dim WordCount As Integer

        ' An index below 1 or above the word count returns Nothing instead of text.
        WordCount = CountCSWords(S)
        If Indx < 1 Or Indx > WordCount Then
            GetCSWord = Nothing
            Exit Function
        End If

        Count = 1
        SPos = 1
        ' Each pass moves SPos just past the next comma; for index 1 the loop body never runs and
        ' SPos stays 1.
        For Count = 2 To Indx
            SPos = InStr(SPos, S, ",") + 1
        Next Count

        ' Example: S = "x, y,z", Indx = 2 gives SPos 3 and EPos 4, so Mid returns " y" and Trim
        ' yields "y".
        EPos = InStr(SPos, S, ",") - 1
        ' For the last word no comma follows, so InStr gives 0 and EPos becomes the string length,
        ' e.g. index 3 of "x, y,z" gives Mid(S, 6, 1) = "z".
        If EPos <= 0 Then EPos = Len(S)

        GetCSWord = Trim(Mid(S, SPos, EPos - SPos + 1))
    End Function

End Class

''' <summary>
''' All members are Shared, so every part of the application reads and writes one set of values.
''' </summary>
Public Class Settings

    ' main application settings
    Friend Shared ListOfFiles As ObjectModel.ObservableCollection(Of FilesItemControl) = New ObjectModel.ObservableCollection(Of FilesItemControl)

    ' editing stack
    Friend Shared EditStack As ObjectModel.ObservableCollection(Of EditStackModel) = New ObjectModel.ObservableCollection(Of EditStackModel)

    ' fileformat profile
    Friend Shared FileformatMode As PropFileformatControl.Fileformats

    ''' <summary>
    ''' Set by ReadProfile from profile attributes and left unchanged when no format profile
    ''' matches.
    ''' </summary>
    Friend Shared CompressTIFF As GdPicture.TiffCompression

    Friend Shared CompressEXR As GdPicture.ExrCompression

    Friend Shared CompressJPEG As Integer

    Friend Shared myColormode As PropFileformatControl.Colormodes

    ' license
    Friend Shared licenseValid As Boolean

    Friend Shared CommandLinePath As String

    ' target folder of the converted files
    Friend Shared TargetDir As String = ""

    Private Shared _rest_args As String()

    ''' <summary>
    ''' Reading while unset, or after setting Nothing, stores and returns a single-element array
    ''' holding "1".
    ''' </summary>
    Friend Shared Property rest_args As String()
        Get
            If _rest_args Is Nothing Then
                _rest_args = New String() {"1"}
            End If
            Return _rest_args
        End Get
        Set(value As String())
            _rest_args = value
        End Set
    End Property

    Friend Shared ReadOnly Property glob_ProductString1 As String
        Get
            Return "APP_STRING_1"
        End Get
    End Property

    Friend Shared ReadOnly Property glob_ProductString2 As String
        Get
            Return "APP_STRING_2"
        End Get
    End Property

    Friend Shared ReadOnly Property glob_HasLicense As Boolean
        Get
            ' Calls Helper on every read; the result is not cached.
            Return Helper.HasLic()
        End Get
    End Property

    Friend Shared ReadOnly Property glob_LicenseKey As String
        Get
            Return Helper.GetLicKey()
        End Get
    End Property

    Friend Shared ReadOnly Property glob_Enabled As Boolean
        Get
            Return True
        End Get
    End Property

    ' paths
    Friend Shared ReadOnly Property glob_AppSettingsFolderPath1 As String
        Get
            ' AllUsersApplicationData ends in a version folder; removing the version text gives a
            ' path that stays the same across versions.
            Return Replace(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, My.Application.Info.Version.ToString, "")
        End Get
    End Property

    Friend Shared ReadOnly Property myProfileFilePath As String
        Get
            ' Creates the folder on every read before returning it, and the trailing backslash
            ' lets callers append a file name directly.
            Helper.MakeDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\PictureDudeIC\")
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\PictureDudeIC\"
        End Get
    End Property

End Class
