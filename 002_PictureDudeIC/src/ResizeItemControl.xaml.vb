' A WPF user control for one resize entry. The user picks a width and a height in one unit
' (percent, pixels, inches, points, cm, mm or ratio) and a resolution per inch or per centimeter,
' and callers read the values back, mostly as pixels. The two unit comboboxes are filled in the
' same order as MeassureUnits. Their SelectionChanged handlers convert both textboxes from the
' unit stored in m_MeassureUnits to the new one through pdConverter, then select the same unit in
' the other combobox. m_MeassureUnits, m_MeassureUnitMode and m_meassure1 are the state that the
' getters read. The Up, Down and Remove buttons only raise events that carry this control, and
' whatever handles them does the moving or removing.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls

Public Class ResizeItemControl

#Region "Declare variables and events"

    ''' <summary>
    ''' Event that is raised if a Up button is clicked.
    ''' </summary>
    Public Event PushMeUp(sender As Object)

    ''' <summary>
    ''' Event that is raised if a Down button is clicked.
    ''' </summary>
    Public Event PushMeDown(sender As Object)

    ''' <summary>
    ''' Event that is raised if a Remove button is clicked.
    ''' </summary>
    Public Event RemoveMe(sender As Object)

    ''' <summary>
    ''' Enumeration that list the different MeassureUnits
    ''' </summary>
    Public Enum MeassureUnits
        ''' <summary>
        ''' These numbers are compared directly with cb_Width.SelectedIndex and
        ''' cb_Height.SelectedIndex. Each value must therefore equal the position of its item in
        ''' FillComboboxWidth and FillComboboxHeight, Percent at 0 through Ratio at 6, and Unit
        ''' returns the same number.
        ''' </summary>
        Percent = 0
        Pixel = 1
        Inch = 2
        Point = 3
        cm = 4
        mm = 5
        Ratio = 6
    End Enum

    ''' <summary>
    ''' Enumeration that list the different modes
    ''' </summary>
    Public Enum MeassureUnitModes
        ''' <summary>
        ''' The handlers set ProcentualMode for Percent and Ratiomode for Ratio. Every absolute unit
        ''' (Pixel, Inch, Point, cm and mm) sets Pixelmode, so the mode alone cannot tell inches
        ''' from pixels; m_MeassureUnits does that.
        ''' </summary>
        ProcentualMode = 0
        Pixelmode = 1
        Ratiomode = 2
    End Enum

    ''' <summary>
    ''' Enumeration that list the different meassure directions
    ''' </summary>
    Public Enum MeassureDirections
        Width = 0
        Height = 1
    End Enum

    ''' <summary>
    ''' Value that is currently in use for the resulution of the resize item.
    ''' </summary>
    Private m_Resolution As Integer = 72 ' Dots per inch (DPI)

    ''' <summary>
    ''' Measure Unit that it currently selected.
    ''' </summary>
    Private m_MeassureUnits As MeassureUnits

    ''' <summary>
    ''' Meassure direction that is currently selected.
    ''' </summary>
    Private m_MeassureDirection As MeassureDirections

    ''' <summary>
    ''' Measure modes that it currently selected.
    ''' </summary>
    Private m_MeassureUnitMode As MeassureUnitModes

    ''' <summary>
    ''' Meassure value that is used for the height or width measurement.
    ''' </summary>
    Private m_meassure1 As Decimal

#End Region

#Region "Properties"

    ''' <summary>
    ''' Get the current Width value in (Pixels)
    ''' </summary>
    ''' <returns>Value Pixels</returns>
    Public Function GetWidthPixel() As Integer
        ' Converts the width text from the unit in m_MeassureUnits to pixels through pdConverter.
        ' Percent returns the percentage itself, not a pixel count. The text is converted
        ' implicitly, so a fractional result is rounded to a whole number, and empty or
        ' non-numeric text throws to the caller.
        Select Case m_MeassureUnits
            Case MeassureUnits.Percent
                Return tb_Width.Text
            Case MeassureUnits.Pixel
                Return tb_Width.Text
            Case MeassureUnits.Inch
                Return pdConverter.inchTopixel(tb_Width.Text)
            Case MeassureUnits.Point
                Return pdConverter.pointTopixel(tb_Width.Text)
            Case MeassureUnits.cm
                Return pdConverter.cmTopixel(tb_Width.Text)
            Case MeassureUnits.mm
                ' Millimetres are divided by 10 and passed through the centimetre conversion, so
                ' 25 mm becomes cmTopixel(2.5).
                Return pdConverter.cmTopixel(tb_Width.Text / 10)
        End Select
        ' Reached only when m_MeassureUnits matches none of the cases above. The selection
        ' handlers never store Ratio in that field, because a Ratio selection keeps the previous
        ' unit.
        Return tb_Width.Text
    End Function

    ''' <summary>
    ''' Get the current height value in (Pixels)
    ''' </summary>
    ''' <returns>Value Pixels</returns>
    Public Function GetHeightPixel() As Integer
        ' Same conversion as GetWidthPixel, applied to the height text. Both methods read the one
        ' m_MeassureUnits because the selection handlers keep the two comboboxes on the same unit.
        Select Case m_MeassureUnits
            Case MeassureUnits.Percent
                Return tb_Height.Text
            Case MeassureUnits.Pixel
                Return tb_Height.Text
            Case MeassureUnits.Inch
                Return pdConverter.inchTopixel(tb_Height.Text)
            Case MeassureUnits.Point
                Return pdConverter.pointTopixel(tb_Height.Text)
            Case MeassureUnits.cm
                Return pdConverter.cmTopixel(tb_Height.Text)
            Case MeassureUnits.mm
                Return pdConverter.cmTopixel(tb_Height.Text / 10)
        End Select
        Return tb_Height.Text
    End Function

    ''' <summary>
    ''' Get the current resolutionm value.
    ''' </summary>
    ''' <returns>DPI</returns>
    Public Function GetResolution() As Integer
        ' ResolutionToInches is set by cb_ResolutionMeassure: index 0 means the resolution textbox
        ' holds dots per inch, and any other index means dots per centimeter.
        If pdConverter.ResolutionToInches = True Then
            Return m_Resolution
        Else
            ' Dots per centimeter are scaled to dots per inch before returning. For example, 72
            ' per cm gives 72 * 2.54 = 182.88, which the Integer return turns into 183.
            Return m_Resolution * 2.54
        End If
    End Function

    ''' <summary>
    ''' Get the current meassure unit mode
    ''' </summary>
    Public ReadOnly Property MeassureUnitMode As MeassureUnitModes
        Get
            Return m_MeassureUnitMode
        End Get
    End Property

    ''' <summary>
    ''' Get the current meassure value 
    ''' </summary>
    Public ReadOnly Property MeassureValue As Integer
        Get
            ' Converts m_meassure1, the last width text that parsed as a Decimal, to pixels by the
            ' same unit rules as GetWidthPixel. It does not throw on bad text, because the field
            ' keeps its previous value when parsing fails.
            Select Case m_MeassureUnits
                Case MeassureUnits.Percent
                    Return m_meassure1
                Case MeassureUnits.Pixel
                    Return m_meassure1
                Case MeassureUnits.Point
                    Return pdConverter.pointTopixel(m_meassure1)
                Case MeassureUnits.Inch
                    Return pdConverter.inchTopixel(m_meassure1)
                Case MeassureUnits.cm
                    Return pdConverter.cmTopixel(m_meassure1)
                Case MeassureUnits.mm
                    Return pdConverter.cmTopixel(m_meassure1 / 10)
                Case MeassureUnits.Ratio
                    ' m_MeassureUnits is never set to Ratio by the handlers, so this case only
                    ' matters if that field is set elsewhere.
                    Return 0
            End Select
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Get the current width value.
    ''' </summary>
    ''' <returns>Value unknown</returns>
    Public ReadOnly Property WidthValue As Integer
        Get
            ' Returns the width text in whatever unit is currently shown, with no conversion. The
            ' implicit Integer conversion rounds it, so 12.7 inches reads as 13 and empty text
            ' throws.
            Return tb_Width.Text
        End Get
    End Property

    ''' <summary>
    ''' Get the current unit.
    ''' </summary>
    ''' <returns>Unit</returns>
    Public ReadOnly Property Unit As Integer
        Get
            ' The current MeassureUnits value as its number, matching the combobox index of that
            ' unit. Ratio never appears here because selecting it leaves the previous unit stored.
            Return m_MeassureUnits
        End Get
    End Property
#End Region


    Public Sub New()
        ' pdConverter is set to 72 per inch before InitializeComponent, so the selection and text
        ' events raised while the comboboxes are filled see these settings. 72 also matches the
        ' starting value of m_Resolution.
        pdConverter.Resolution = 72
        pdConverter.ResolutionToInches = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FillComboboxWidth()
        ' Width is filled first. Its SelectedIndex = 0 raises cb_Width_SelectionChanged, which
        ' sets both textboxes to 100 in Percent mode and then tries to put cb_Height on index 0
        ' while cb_Height is still empty; FillComboboxHeight selects index 0 afterwards.
        FillComboboxHeight()

        ' Selecting the inches item raises cb_ResolutionMeassure_SelectionChanged, which sets
        ' ResolutionToInches to True again, in agreement with the constructor.
        FillComboboxResolution()


    End Sub

#Region "Push me remove me"

    ''' <summary>
    ''' Event that is raised if a remove button is clicked.
    ''' </summary>

    Private Sub b_Remove_Click(sender As Object, e As RoutedEventArgs) Handles b_Remove.Click
        ' Passes this control as the sender so a handler managing several items can tell which one
        ' asked to be removed; the control does not remove itself.
        RaiseEvent RemoveMe(Me)
    End Sub

#End Region

#Region "Fill combobox"

    ''' <summary>
    ''' Fill width combobox
    '''          -%
    '''          -Pixels
    '''          -Inch
    '''          -Points
    '''          -Cm
    '''          -Mm
    '''          -Ratio
    ''' </summary>
    ''' 
    Private Sub FillComboboxWidth()

        ' Returns early on the design surface, so the resource and localization lookups below run
        ' only when the application runs.
        If DesignerProperties.GetIsInDesignMode(New DependencyObject()) Then Exit Sub

        ' The order of this array decides which SelectedIndex each unit gets. It must stay equal
        ' to the MeassureUnits numbers, because both selection handlers compare the index with
        ' that enum.
        For Each defaultItem As String In New String() {My.Resources.Globals.Percent,
                                                        Localization.Localize.GlobalsPixel,
                                                        Localization.Localize.GlobalsInch,
                                                        My.Resources.Globals.Point,
                                                        Localization.Localize.GlobalsCm,
                                                        Localization.Localize.GlobalsmM,
                                                        My.Resources.Globals.Ratio}
            Dim temp As New ComboBoxItem()
            temp.Content = defaultItem
            temp.FontSize = 16
            temp.Foreground = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromRgb(0, 0, 0))
            cb_Width.Items.Add(temp)
        Next

        ' Raises cb_Width_SelectionChanged for Percent, which puts the control into Percent mode
        ' with both values at 100.
        cb_Width.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fill Height combobox
    '''          -%
    '''          -Pixels
    '''          -Inch
    '''          -Points
    '''          -Cm
    '''          -Mm
    '''          -Ratio
    ''' </summary>

    Private Sub FillComboboxHeight()

        If DesignerProperties.GetIsInDesignMode(New DependencyObject()) Then Exit Sub

        ' Same list and order as the width combobox. Both handlers compare SelectedIndex against
        ' the same MeassureUnits numbers and copy their index into the other combobox, so the two
        ' lists must match item for item.
        For Each defaultItem As String In New String() {My.Resources.Globals.Percent,
                                                        Localization.Localize.GlobalsPixel,
                                                        Localization.Localize.GlobalsInch,
                                                        My.Resources.Globals.Point,
                                                        Localization.Localize.GlobalsCm,
                                                        Localization.Localize.GlobalsmM,
                                                        My.Resources.Globals.Ratio}
            Dim temp As New ComboBoxItem()
            temp.Content = defaultItem
            temp.FontSize = 16
            temp.Foreground = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromRgb(0, 0, 0))
            cb_Height.Items.Add(temp)
        Next
        ' Raises cb_Height_SelectionChanged for Percent, which sets both textboxes to 100 again.
        cb_Height.SelectedIndex = 0
    End Sub

    ''' <summary>
    '''  Fill resolution combobox
    ''' inches/centimeter
    ''' </summary>
    Private Sub FillComboboxResolution()

        If DesignerProperties.GetIsInDesignMode(New DependencyObject()) Then Exit Sub

        ' Index 0 must stay inches, because cb_ResolutionMeassure_SelectionChanged treats index 0
        ' as inches and every other index as centimeters.
        For Each defaultItem As String In New String() {Localization.Localize.GlobalsInches,
                                                        Localization.Localize.GlobalsCentimeter}
            'Create object tempory variable
            Dim temp As New ComboBoxItem()

            'Fill combobox
            temp.Content = defaultItem
            temp.FontSize = 16
            temp.Foreground = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromRgb(0, 0, 0))

            cb_ResolutionMeassure.Items.Add(temp)
        Next

        ' Set default selection
        cb_ResolutionMeassure.SelectedIndex = 0

    End Sub

#End Region

#Region "Width Changes"
    ''' <summary>
    ''' Handle when width combobox is changed
    ''' </summary>
    Private Sub cb_Width_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cb_Width.SelectionChanged

        ' Keeps the conversion logic from running when the control is shown in the designer.
        If DesignerProperties.GetIsInDesignMode(New DependencyObject()) Then Exit Sub

        Try
            ' Made visible again in case an earlier Ratio selection hid it; only the Ratio case
            ' below hides it.
            tb_Width.Visibility = Visibility.Visible 'Set textbox coordinate visible
      

            ' The outer case is the newly selected unit and the inner case is the unit still held
            ' in m_MeassureUnits, so together they convert both textboxes from the old unit to the
            ' new one. Each branch stores the new unit only after converting, so later conversions
            ' start from the unit now shown.
            Select Case cb_Width.SelectedIndex

                ' Percent has no absolute size to convert from, so both values are reset to 100
                ' whatever the previous unit was.
                Case MeassureUnits.Percent
                    tb_Width.Text = 100
                    tb_Height.Text = 100
                    m_MeassureUnits = MeassureUnits.Percent
                    m_MeassureUnitMode = MeassureUnitModes.ProcentualMode

                Case MeassureUnits.Pixel
                    Select Case m_MeassureUnits

                        ' Coming from percent there is nothing to convert, so both values start at
                        ' 100 in the new unit, here 100 pixels.
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100

                        Case MeassureUnits.Pixel ' Pixels

                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTopixel(tb_Height.Text)
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointTopixel(tb_Height.Text)
                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmTopixel(tb_Height.Text)
                        Case MeassureUnits.mm ' mM
                            ' Millimetres are turned into centimetres before the pdConverter call,
                            ' so 50 mm is passed as 5 cm.
                            tb_Width.Text = pdConverter.cmTopixel(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmTopixel(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Pixel
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.Inch
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelToinch(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch

                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointToinch(tb_Height.Text)
                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmToinch(tb_Height.Text)
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = pdConverter.cmToinch(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmToinch(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Inch
                    ' Every absolute unit uses Pixelmode, which is why m_MeassureUnits is stored
                    ' alongside the mode.
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.Point
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelTopoint(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTopoint(tb_Height.Text)
                        Case MeassureUnits.Point ' Points

                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmTopoint(tb_Height.Text)
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = pdConverter.cmTopoint(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmTopoint(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Point
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.cm
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelTocm(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTocm(tb_Height.Text)
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointTocm(tb_Height.Text)
                        Case MeassureUnits.cm ' Cm

                        Case MeassureUnits.mm ' mM
                            ' cm and mm are converted with a plain factor of 10 and no pdConverter
                            ' call, so 25 mm becomes 2.5 cm.
                            tb_Width.Text = tb_Width.Text / 10
                            tb_Height.Text = tb_Height.Text / 10
                    End Select

                    m_MeassureUnits = MeassureUnits.cm
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.mm
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            ' Conversions into millimetres reuse the centimetre functions and
                            ' multiply the result by 10, so a result of 2.5 cm is shown as 25.
                            tb_Width.Text = pdConverter.pixelTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.pixelTocm(tb_Height.Text) * 10
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.inchTocm(tb_Height.Text) * 10
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.pointTocm(tb_Height.Text) * 10
                        Case MeassureUnits.cm ' Cm
                            ' 1.5 cm becomes 15 mm.
                            tb_Width.Text = tb_Width.Text * 10
                            tb_Height.Text = tb_Height.Text * 10
                        Case MeassureUnits.mm ' mM

                    End Select

                    m_MeassureUnits = MeassureUnits.mm
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                ' Ratio hides the width textbox and changes only the mode. m_MeassureUnits keeps
                ' the previous unit, so switching back converts from that unit, and GetWidthPixel
                ' still applies it in the meantime.
                Case MeassureUnits.Ratio

                    tb_Width.Visibility = Visibility.Hidden
                    m_MeassureUnitMode = MeassureUnitModes.Ratiomode

            End Select

        Catch ex As Exception
            ' Any failed conversion, for example from empty or non-numeric text, sets both values
            ' to 0 instead of raising the error.
            tb_Width.Text = 0
            tb_Height.Text = 0
        End Try

        ' Moves the height combobox to the same unit, except for Ratio, so the height can keep a
        ' real unit while the width shows Ratio. Setting the index raises
        ' cb_Height_SelectionChanged, which finds m_MeassureUnits already equal to the new unit
        ' and so converts nothing again; its own check then sees equal indexes, and the exchange
        ' ends after one nested call.
        If Not cb_Width.SelectedIndex = MeassureUnits.Ratio And Not cb_Height.SelectedIndex = cb_Width.SelectedIndex Then
            cb_Height.SelectedIndex = cb_Width.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Handle when height combobox is changed
    ''' </summary>
    Private Sub cb_Height_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cb_Height.SelectionChanged

        If DesignerProperties.GetIsInDesignMode(New DependencyObject()) Then Exit Sub

        Try
            ' Mirror of cb_Width_SelectionChanged with the roles of the two comboboxes swapped.
            ' Both textboxes are converted together whichever combobox changed, because they share
            ' the single m_MeassureUnits.
            tb_Height.Visibility = Visibility.Visible 'Set textbox coordinate visible
        
            Select Case cb_Height.SelectedIndex

                ' Percent always restarts both values at 100, even when this handler runs only to
                ' follow a Percent selection already made in the width combobox.
                Case MeassureUnits.Percent
                    tb_Width.Text = 100
                    tb_Height.Text = 100
                    m_MeassureUnits = MeassureUnits.Percent
                    m_MeassureUnitMode = MeassureUnitModes.ProcentualMode

                Case MeassureUnits.Pixel
                    Select Case m_MeassureUnits

                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100

                        Case MeassureUnits.Pixel ' pixels

                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTopixel(tb_Height.Text)
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointTopixel(tb_Height.Text)
                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmTopixel(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmTopixel(tb_Height.Text)
                        ' Same millimetre handling as in the width handler: divide by 10, then use
                        ' the centimetre conversion.
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = pdConverter.cmTopixel(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmTopixel(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Pixel
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.Inch
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelToinch(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch

                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointToinch(tb_Height.Text)
                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmToinch(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmToinch(tb_Height.Text)
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = pdConverter.cmToinch(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmToinch(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Inch
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.Point
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelTopoint(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTopoint(tb_Height.Text)
                        Case MeassureUnits.Point ' Points

                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = pdConverter.cmTopoint(tb_Width.Text)
                            tb_Height.Text = pdConverter.cmTopoint(tb_Height.Text)
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = pdConverter.cmTopoint(tb_Width.Text / 10)
                            tb_Height.Text = pdConverter.cmTopoint(tb_Height.Text / 10)
                    End Select

                    m_MeassureUnits = MeassureUnits.Point
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.cm
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.pixelTocm(tb_Height.Text)
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.inchTocm(tb_Height.Text)
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTocm(tb_Width.Text)
                            tb_Height.Text = pdConverter.pointTocm(tb_Height.Text)
                        Case MeassureUnits.cm  ' Cm

                        ' Direct factor of 10 between mm and cm, as in the width handler.
                        Case MeassureUnits.mm ' mM
                            tb_Width.Text = tb_Width.Text / 10
                            tb_Height.Text = tb_Height.Text / 10
                    End Select

                    m_MeassureUnits = MeassureUnits.cm
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.mm
                    Select Case m_MeassureUnits
                        Case MeassureUnits.Percent ' percent
                            tb_Width.Text = 100
                            tb_Height.Text = 100
                        Case MeassureUnits.Pixel ' Pixels
                            tb_Width.Text = pdConverter.pixelTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.pixelTocm(tb_Height.Text) * 10
                        Case MeassureUnits.Inch ' Inch
                            tb_Width.Text = pdConverter.inchTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.inchTocm(tb_Height.Text) * 10
                        Case MeassureUnits.Point ' Points
                            tb_Width.Text = pdConverter.pointTocm(tb_Width.Text) * 10
                            tb_Height.Text = pdConverter.pointTocm(tb_Height.Text) * 10
                        Case MeassureUnits.cm ' Cm
                            tb_Width.Text = tb_Width.Text * 10
                            tb_Height.Text = tb_Height.Text * 10
                        Case MeassureUnits.mm ' mM

                    End Select

                    m_MeassureUnits = MeassureUnits.mm
                    m_MeassureUnitMode = MeassureUnitModes.Pixelmode

                Case MeassureUnits.Ratio

                    ' Only the height textbox is hidden; the width textbox stays visible unless
                    ' the width combobox is also set to Ratio.
                    tb_Height.Visibility = Visibility.Hidden
                    m_MeassureUnitMode = MeassureUnitModes.Ratiomode
            End Select

        Catch ex As Exception
            ' Same fallback as the width handler: a failed conversion leaves both values at 0.
            tb_Width.Text = 0
            tb_Height.Text = 0
        End Try

        ' Copies the height unit to the width combobox unless it is Ratio. When the width handler
        ' caused this call, the indexes already match and nothing is set, so the handlers do not
        ' keep calling each other.
        If Not cb_Height.SelectedIndex = MeassureUnits.Ratio And Not cb_Height.SelectedIndex = cb_Width.SelectedIndex Then
            cb_Width.SelectedIndex = cb_Height.SelectedIndex
        End If


    End Sub


    ''' <summary>
    ''' Accept only numeric values
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tb_Width_PreviewTextInput(sender As System.Object, e As System.Windows.Input.TextCompositionEventArgs) Handles tb_Width.PreviewTextInput
        ' Typed text is kept only if it occurs in the localized string of accepted characters.
        ' Otherwise, marking the event handled drops the text before it reaches the textbox.
        ' Pasted text does not raise this event, so the conversion code can still meet non-numeric
        ' text.
        Dim arr As String = Localization.Localize.ControlsValuesTextboxNumeric

        If (arr.IndexOf(e.Text) = -1) Then
            e.Handled = True
        End If
    End Sub


    Private Sub tb_Width_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles tb_Width.TextChanged
        Try
            ' Implicit conversion to Decimal. When the text is empty or not a number, the empty
            ' Catch keeps the previous m_meassure1, and MeassureValue keeps reporting that older
            ' value.
            m_meassure1 = tb_Width.Text
        Catch ex As Exception

        End Try
    End Sub


#End Region


    Private Sub tb_Resolution_PreviewTextInput(sender As System.Object, e As System.Windows.Input.TextCompositionEventArgs) Handles tb_Resolution.PreviewTextInput
        ' Same character filter as the width textbox. The TextChanged handler below still replaces
        ' anything that does not parse as a number.
        Dim arr As String = Localization.Localize.ControlsValuesTextboxNumeric

        If (arr.IndexOf(e.Text) = -1) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tb_Resolution_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles tb_Resolution.TextChanged
        ' Empty or non-numeric text, or a number too large for an Integer, is replaced by 72,
        ' which raises this handler again with a number. Decimal input is rounded by CInt, so
        ' "72.6" becomes 73. The same value is written to pdConverter.Resolution.
        If IsNumeric(tb_Resolution.Text) AndAlso Math.Abs(CDbl(tb_Resolution.Text)) < Integer.MaxValue Then
            m_Resolution = CInt(tb_Resolution.Text)
            pdConverter.Resolution = CInt(tb_Resolution.Text)
        Else
            tb_Resolution.Text = 72
        End If

    End Sub


    ''' <summary>
    ''' Handel resolution when selected index changed
    ''' </summary>
    Private Sub cb_ResolutionMeassure_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cb_ResolutionMeassure.SelectionChanged

        ' Index 0 is the inches item added by FillComboboxResolution. Any other index, including
        ' -1 when nothing is selected, switches pdConverter to centimeters, and GetResolution then
        ' multiplies by 2.54.
        If cb_ResolutionMeassure.SelectedIndex = 0 Then
            pdConverter.ResolutionToInches = True
        Else
            pdConverter.ResolutionToInches = False
        End If
    End Sub

    ''' <summary>
    ''' Handel resolution when source is updated
    ''' </summary>
    Private Sub cb_ResolutionMeassure_SourceUpdated(sender As Object, e As System.Windows.Data.DataTransferEventArgs) Handles cb_ResolutionMeassure.SourceUpdated

        ' Same mapping as the SelectionChanged handler, applied when a data binding on this
        ' combobox writes a value back to its source.
        If cb_ResolutionMeassure.SelectedIndex = 0 Then
            pdConverter.ResolutionToInches = True
        Else
            pdConverter.ResolutionToInches = False
        End If
    End Sub


#Region "Up button/down button"

    ''' <summary>
    ''' Handle when up button is clicked
    ''' </summary>
    Private Sub b_Up_Click(sender As Object, e As RoutedEventArgs) Handles b_Up.Click
        ' Sends this control as the sender so the handler can move the right item; the control
        ' does not change its own position.
        RaiseEvent PushMeUp(Me)
    End Sub

    ''' <summary>
    ''' Handle when down button is clicked
    ''' </summary>
    Private Sub b_Down_Click(sender As Object, e As RoutedEventArgs) Handles b_Down.Click
        ' Same pattern as the Up button; the handler decides what moving down means among its
        ' items.
        RaiseEvent PushMeDown(Me)
    End Sub
#End Region


    ''' <summary>
    ''' Add tooltip information after component is loaded.
    ''' </summary>
    Private Sub ResizeItemControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        ' Add tool tip information
        b_Down.ToolTip = My.Resources.Globals.ButtonMoveDown
        ' These texts are assigned each time Loaded fires. If the control is loaded again, the
        ' same resource strings are simply assigned again.
        b_Remove.ToolTip = My.Resources.Globals.ButtonRemove
        b_Up.ToolTip = My.Resources.Globals.ButtonMoveUp
        l_Resize.Content = My.Resources.Globals.ButtonResize

        'Fill labels
        l_Height.Content = My.Resources.Globals.Height & ":"
        ' Each label gets its resource text followed by a colon; the textboxes next to them are
        ' not changed here.
        l_Resolution.Content = My.Resources.Globals.Resolution & ":"
        l_Width.Content = My.Resources.Globals.Width & ":"

    End Sub

End Class
