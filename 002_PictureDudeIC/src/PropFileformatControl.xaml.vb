' Builds a settings panel where the user picks an output file format, a colour mode, and the
' options that apply to that format, and writes each choice into shared Settings fields as it
' changes. The constructor fills four combo boxes and sets the default quality. Selecting a format
' is the central path. Its handler records the format, shows only the option controls that format
' uses, and then rebuilds the colour mode list with the modes that format allows. Rebuilding
' selects a default mode, and the colour mode handler copies that item's Tag into
' Settings.myColormode, so the stored mode follows the visible selection. The format and TIFF
' compression lists turn positions into enum values, so their display arrays must keep the same
' order as their enums.
Imports System.Windows.Controls
Imports System.Windows.Media

''' <summary>
''' Code-behind for the XAML control. The named controls used here, such as cb_Fileformat,
''' cb_Colormode and Slider_Quality, come from the XAML, and the event handlers below are attached
''' to them through Handles clauses.
''' </summary>
Public Class PropFileformatControl
    ''' <summary>
    ''' These numbers are stored in each colour mode item's Tag and then written to
    ''' Settings.myColormode as an Integer. Reordering or inserting members changes what the
    ''' stored numbers mean. For example, GrayScale is 2 and CMYK is 10.
    ''' </summary>
    Public Enum Colormodes
        KeepOriginal = 0
        Bitmap
        GrayScale
        RGBColorIndexed
        RGBColor16
        RGBColor24
        RGBColor32
        RGBColor48
        ARGBColor32
        ARGBColor64
        CMYK
    End Enum

    ''' <summary>
    ''' Values count up from 0 in the same order as the names in FillFileformatCombobox, so
    ''' cb_Fileformat.SelectedIndex can be used directly as a Fileformats value. For example, index
    ''' 10 is TIFF and index 1 is ERX. Inserting a member here without inserting a name at the same
    ''' position in that array shifts every later format.
    ''' </summary>
    Public Enum Fileformats
        BMP
        ERX
        GIF
        ICO
        J2K
        JPG
        PBM
        PDF
        PNG
        TGA
        TIFF
        WBMP
        WMF
        XPM
    End Enum


    ''' <summary>
    ''' The current format as set by cb_Fileformat_SelectionChanged. FillCombobox2 reads it to
    ''' decide which colour modes to offer, so it must be assigned before that method runs.
    ''' </summary>
    Private FiletypeVar As Fileformats

    Private Structure ColormodeStruc
        Dim Name As String
        Dim Tag As Integer 'Colormode ID
    End Structure

    ''' <summary>
    ''' Order matches the names in FillTIFFCompressionCombobox, because the enum value is used as
    ''' the list index. Auto is 1 and therefore selects the second entry.
    ''' </summary>
    Enum TIFFCompressionModes
        Adobeflat
        Auto
        CCITT3
        CCITT4
        Deflate
        JPEG
        LZW
        [Next]
        None
        OJPEG
        Packbit
        RLE
        Thunderscan
    End Enum




    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Must follow InitializeComponent. The controls and their Handles wiring only exist after
        ' the XAML has been loaded. The general colour modes come first, because selecting the
        ' first format replaces them with the modes that BMP allows.
        FillCombobox()
        ' Setting the format index inside this call raises cb_Fileformat.SelectionChanged. That
        ' hides the compression and quality controls for BMP and replaces the colour list before
        ' the next lines run.
        FillFileformatCombobox()
        ' The TIFF and EXR lists are filled after the format handler has run. This works because
        ' that handler only changes the visibility of these boxes and never reads their items.
        FillTIFFCompressionCombobox()
        FillEXRCompressionCombobox()
        ' Runs last, so Settings.CompressJPEG starts at 70 even though the default BMP format
        ' hides the quality slider.
        SetQuality()

    End Sub

    'Combobox mit Dateiformaten füllen
    Private Sub FillFileformatCombobox()

        ' Display names in Fileformats order. The visible text can differ from the enum name:
        ' "DirectX Textur" at index 1 is ERX, "JPG2000" at index 4 is J2K, and "WindowsMetafile"
        ' at index 12 is WMF.
        Dim FileformatsArray() As String = {"BMP", "DirectX Textur", "GIF", "ICO", "JPG2000", "JPG", "PBM", "PDF", "PNG", "TGA", "TIFF", "WBMP", "WindowsMetafile", "XPM"}

        For Each item As String In FileformatsArray
            ' Each item gets its font size and black foreground in code rather than from a style.
            ' The same three settings repeat in every fill loop of this class.
            Dim cbitem As New ComboBoxItem
            cbitem.Content = item
            cbitem.FontSize = 16
            cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
            cb_Fileformat.Items.Add(cbitem)
        Next

        ' Fileformats.BMP is 0, so the first entry is selected. The list had no selection before,
        ' so this counts as a change and raises SelectionChanged, which runs the whole format
        ' setup.
        cb_Fileformat.SelectedIndex = Fileformats.BMP

    End Sub

    'Combobox mit TIFF-Kompressionsmodi füllen
    Private Sub FillTIFFCompressionCombobox()

        ' Entries follow TIFFCompressionModes member by member, so an enum value can serve as an
        ' index into this list.
        Dim ComboboxArray() As String = {"Adobeflat", "Auto", "CCITT3", "CCITT4", "Deflate", "JPEG", "LWZ", "Next", "None", "OJPEG", "Packbit", "RLE", "ThunderScan"}

        For Each item As String In ComboboxArray
            Dim cbitem As New ComboBoxItem
            cbitem.Content = item
            cbitem.FontSize = 16
            cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
            cb_CompressionTIFF.Items.Add(cbitem)
        Next

        ' Auto is 1, so this selects the second entry. The shown code sets this as the default and
        ' does not write the TIFF selection to Settings.
        cb_CompressionTIFF.SelectedIndex = TIFFCompressionModes.Auto

    End Sub


    Private Sub FillEXRCompressionCombobox()

        ' Has no matching enum. Entries are addressed only by position, and index 0 is the
        ' default.
        Dim ComboboxArray() As String = {"None", "RLE", "ZIPS", "ZIP", "PIZ", "PXR24", "PIZ", "B44 or B44A"}

        For Each item As String In ComboboxArray
            Dim cbitem As New ComboBoxItem
            cbitem.Content = item
            cbitem.FontSize = 16
            cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
            cb_Compression.Items.Add(cbitem)
        Next

        ' Starts on the first entry, "None".
        cb_Compression.SelectedIndex = 0

    End Sub


    'Combobox mit Farbmodi füllen
    Private Sub FillCombobox()

        'Colormode hinzufügen
        '------------------------------------
        Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32), New pdColormodes(Colormodes.RGBColor24),
                                               New pdColormodes(Colormodes.RGBColor16), New pdColormodes(Colormodes.RGBColorIndexed), New pdColormodes(Colormodes.GrayScale),
                                               New pdColormodes(Colormodes.Bitmap)}

        ' Each pdColormodes provides the visible Name and a TagID. The TagID is stored in the
        ' item's Tag, which cb_Colormode_SelectionChanged later converts to the Integer kept in
        ' Settings.myColormode.
        For Each item As pdColormodes In ColormodesArray

            Dim cbitem As New ComboBoxItem
            cbitem.Content = item.Name
            cbitem.Tag = item.TagID
            cbitem.FontSize = 16
            cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
            cb_Colormode.Items.Add(cbitem)

        Next

        ' Selects KeepOriginal, the first array entry. The resulting SelectionChanged writes its
        ' Tag to Settings.myColormode. The format selection in the constructor soon replaces this
        ' list.
        cb_Colormode.SelectedIndex = 0

    End Sub


    'Combobox mit Farbmodi auf Basis des angewählten Dateiformates füllen
    Private Sub FillCombobox2()

        'Letzter Comboboxinhalt löschen
        cb_Colormode.Items.Clear()

        ' Depends on FiletypeVar having been set by the format handler. If its value matched no
        ' case, the list would stay empty after the Clear above and Settings.myColormode would
        ' keep its previous value. Because Clear leaves nothing selected, the SelectedIndex
        ' assignment in each case is a real change and raises the event, even when the index is
        ' the same as before.
        Select Case FiletypeVar

            ' Each case offers only the colour modes allowed for that format. Each sets
            ' SelectedIndex, which raises SelectionChanged and writes the default mode to
            ' Settings.myColormode.
            Case Fileformats.BMP

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.RGBColor24),
                                                         New pdColormodes(Colormodes.RGBColor16), New pdColormodes(Colormodes.RGBColorIndexed),
                                                         New pdColormodes(Colormodes.GrayScale), New pdColormodes(Colormodes.Bitmap)}

                ' The BMP list is the general list from FillCombobox without ARGBColor32, and
                ' KeepOriginal is the default.
                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' ERX offers only two modes, and none of the other lists offers RGBColor32.
            Case Fileformats.ERX

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.ARGBColor32), New pdColormodes(Colormodes.RGBColor32)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                ' Index 1 makes RGBColor32, the second entry, the default rather than ARGBColor32.
                cb_Colormode.SelectedIndex = 1

            ' GIF has a single indexed mode, so the user cannot pick another and
            ' Settings.myColormode always receives that mode here.
            Case Fileformats.GIF

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.RGBColorIndexed)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0


            ' ICO offers the BMP set with ARGBColor32 in place of KeepOriginal.
            Case Fileformats.ICO

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.ARGBColor32), New pdColormodes(Colormodes.RGBColor24),
                                                       New pdColormodes(Colormodes.RGBColor16), New pdColormodes(Colormodes.RGBColorIndexed),
                                                       New pdColormodes(Colormodes.GrayScale), New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                ' Index 1 selects RGBColor24, because ARGBColor32 sits at index 0.
                cb_Colormode.SelectedIndex = 1

            ' JPG2000 offers only two modes and no KeepOriginal, so the default at index 0 is
            ' RGBColor24.
            Case Fileformats.J2K

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.GrayScale)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0
            ' JPG offers KeepOriginal, RGBColor24, GrayScale and Bitmap, with KeepOriginal as the
            ' default at index 0.
            Case Fileformats.JPG

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.RGBColor24),
                                                       New pdColormodes(Colormodes.GrayScale), New pdColormodes(Colormodes.Bitmap)}
                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' PBM offers the same seven modes, in the same order, as the general list in
            ' FillCombobox.
            Case Fileformats.PBM

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColor16),
                                                         New pdColormodes(Colormodes.RGBColorIndexed), New pdColormodes(Colormodes.GrayScale),
                                                         New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0
            ' PDF offers the general list without RGBColorIndexed.
            Case Fileformats.PDF

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColor16),
                                                         New pdColormodes(Colormodes.GrayScale), New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0


            ' PNG offers the full general list, with KeepOriginal as the default.
            Case Fileformats.PNG

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColor16),
                                                         New pdColormodes(Colormodes.RGBColorIndexed), New pdColormodes(Colormodes.GrayScale),
                                                         New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0
            ' TGA offers the general list without Bitmap.
            Case Fileformats.TGA

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColor16),
                                                         New pdColormodes(Colormodes.RGBColorIndexed), New pdColormodes(Colormodes.GrayScale)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' TIFF has the longest list at ten modes. It is the only format that offers CMYK,
            ' ARGBColor64 and RGBColor48, and KeepOriginal stays the default at index 0.
            Case Fileformats.TIFF

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.CMYK),
                                                         New pdColormodes(Colormodes.ARGBColor64), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor48), New pdColormodes(Colormodes.RGBColor24),
                                                         New pdColormodes(Colormodes.RGBColor16), New pdColormodes(Colormodes.RGBColorIndexed),
                                                          New pdColormodes(Colormodes.GrayScale), New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' WBMP offers only Bitmap, so the colour mode is fixed once this format is chosen.
            Case Fileformats.WBMP

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' WMF offers the same seven modes as PNG and PBM.
            Case Fileformats.WMF

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.KeepOriginal), New pdColormodes(Colormodes.ARGBColor32),
                                                         New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColor16),
                                                         New pdColormodes(Colormodes.RGBColorIndexed), New pdColormodes(Colormodes.GrayScale),
                                                         New pdColormodes(Colormodes.Bitmap)}

                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

            ' XPM offers three modes without KeepOriginal, so RGBColor24 at index 0 becomes the
            ' default.
            Case Fileformats.XPM

                'Colormode hinzufügen
                '------------------------------------------------------
                Dim ColormodesArray() As pdColormodes = {New pdColormodes(Colormodes.RGBColor24), New pdColormodes(Colormodes.RGBColorIndexed),
                                                         New pdColormodes(Colormodes.GrayScale)}


                For Each item As pdColormodes In ColormodesArray

                    Dim cbitem As New ComboBoxItem
                    cbitem.Content = item.Name
                    cbitem.Tag = item.TagID
                    cbitem.FontSize = 16
                    cbitem.Foreground = New SolidColorBrush(Color.FromRgb(0, 0, 0))
                    cb_Colormode.Items.Add(cbitem)

                Next

                cb_Colormode.SelectedIndex = 0

        End Select

    End Sub


    '---------------------------------------------------------------------
    'Qualität setzen
    '---------------------------------------------------------------------
    Private Sub SetQuality()

        ' If the slider's value was different before, this assignment raises ValueChanged, and
        ' that handler already updates the label and the setting. The two lines below write the
        ' same values directly, so they are also set when the slider was already at 70 and no
        ' event fires.
        Slider_Quality.Value = 70
        l_QualityValue.Content = "70"

        Settings.CompressJPEG = 70

    End Sub

    'Dateiformat geändert
    Private Sub cb_Fileformat_SelectionChanged(sender As Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles cb_Fileformat.SelectionChanged

        ' FileformatMode stores the raw index, for example 10 for TIFF. FiletypeVar is set from
        ' the same index before FillCombobox2 is called at the end. Moving that call above the
        ' assignment would build the colour list of the previous format.
        Settings.FileformatMode = cb_Fileformat.SelectedIndex

        'Aktuelles Dateiformat steuern
        FiletypeVar = cb_Fileformat.SelectedIndex

        'FORMAT: ----------------------------------------------------------------------------------------------
        Select Case cb_Fileformat.SelectedIndex

            ' Every case sets all seven visibility properties, so nothing from the previous format
            ' stays visible. A new case that left some of them out would keep whatever state the
            ' last format left behind. Collapsed also removes the control from the layout, so the
            ' hidden controls take no space.
            Case Fileformats.BMP


                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' ERX is the only format that shows the general compression list and its label,
            ' l_Compression2.
            Case Fileformats.ERX

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression aktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Visible
                l_Compression2.Visibility = System.Windows.Visibility.Visible

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed


            ' GIF, like most of the formats below, hides all three option groups.
            Case Fileformats.GIF

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' ICO has no extra options and hides every option group.
            Case Fileformats.ICO

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' JPG2000 hides the quality slider. Only the JPG case further down shows it.
            Case Fileformats.J2K

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' JPG is the only format that shows the quality slider. The other formats hide it but
            ' leave Settings.CompressJPEG at its last value.
            Case Fileformats.JPG

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität aktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Visible
                l_QualityValue.Visibility = System.Windows.Visibility.Visible
                Slider_Quality.Visibility = System.Windows.Visibility.Visible

            ' PBM hides all of the format options.
            Case Fileformats.PBM

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' PDF hides all of the format options.
            Case Fileformats.PDF

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed


            ' PNG hides all of the format options, including both compression lists.
            Case Fileformats.PNG

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' TGA hides all of the format options.
            Case Fileformats.TGA

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' TIFF is the only format that shows the TIFF compression list and its label,
            ' l_Compression1.
            Case Fileformats.TIFF

                ' TIFF-Kompression aktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Visible
                l_Compression1.Visibility = System.Windows.Visibility.Visible

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' WBMP hides all of the format options.
            Case Fileformats.WBMP

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

            ' WMF hides all of the format options.
            Case Fileformats.WMF

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed


            ' XPM hides all of the format options. The colour list is rebuilt after this Select
            ' ends.
            Case Fileformats.XPM

                ' TIFF-Kompression deaktivieren 
                cb_CompressionTIFF.Visibility = System.Windows.Visibility.Collapsed
                l_Compression1.Visibility = System.Windows.Visibility.Collapsed

                ' Kompression deaktivieren 
                cb_Compression.Visibility = System.Windows.Visibility.Collapsed
                l_Compression2.Visibility = System.Windows.Visibility.Collapsed

                ' Qualität deaktivieren 
                l_Quality.Visibility = System.Windows.Visibility.Collapsed
                l_QualityValue.Visibility = System.Windows.Visibility.Collapsed
                Slider_Quality.Visibility = System.Windows.Visibility.Collapsed

        End Select
        '---------------------------------------------------------------------------------------------------------------------------

        'Combobox mit Farbmodi auf Basis des angewählten Dateiformates füllen
        FillCombobox2()


    End Sub


    'Colormode geändert
    Private Sub cb_Colormode_SelectionChanged(sender As Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles cb_Colormode.SelectionChanged

        ' Items.Clear in FillCombobox2 raises this event with no selected item. The Nothing check
        ' below keeps that from overwriting Settings.myColormode.
        Dim item As ComboBoxItem
        ' SelectedItem is returned as Object and converted implicitly. This works because every
        ' item this class adds to cb_Colormode is a ComboBoxItem.
        item = cb_Colormode.SelectedItem

        If Not item Is Nothing Then
            ' The Tag holds the TagID set in the fill loops and is converted back to Integer here.
            Settings.myColormode = CInt(item.Tag)
        End If


    End Sub

    'Qualität geändert
    Private Sub Slider_Quality_ValueChanged(sender As Object, e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles Slider_Quality.ValueChanged

        ' Any exception in the block is discarded. If the label line throws, Settings.CompressJPEG
        ' keeps its previous value because the line after it is skipped.
        Try

            ' The label shows the raw Double in the current culture's format, while the setting
            ' gets CInt, which rounds halves to the even number. For example, 70.5 is displayed as
            ' "70.5" but stored as 70, and 71.5 is stored as 72.
            l_QualityValue.Content = Slider_Quality.Value.ToString
            Settings.CompressJPEG = CInt(Slider_Quality.Value)

        Catch ex As Exception

        End Try

    End Sub

    'Steuerelement geladen
    Private Sub PropFileformatControl_Loaded(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded


        'Sprache neu laden
        l_Colormode.Content = My.Resources.Globals.Colormode
        ' Both compression labels get the same text. l_Compression1 sits with the TIFF list and
        ' l_Compression2 with the general list, as the visibility switch pairs them.
        l_Compression1.Content = My.Resources.Globals.Compressison
        l_Compression2.Content = My.Resources.Globals.Compressison
        l_Fileformat.Content = My.Resources.Globals.Fileformat
        l_Quality.Content = My.Resources.Globals.Quality

    End Sub


    'Sprache neu laden
    Public Sub ReloadLanguage()

        ' Repeats the five assignments made on Loaded, so a caller can refresh the texts without
        ' reloading the control. A label added to one of these two methods also needs to be added
        ' to the other.
        l_Colormode.Content = My.Resources.Globals.Colormode
        l_Compression1.Content = My.Resources.Globals.Compressison
        l_Compression2.Content = My.Resources.Globals.Compressison
        l_Fileformat.Content = My.Resources.Globals.Fileformat
        l_Quality.Content = My.Resources.Globals.Quality

    End Sub

End Class
