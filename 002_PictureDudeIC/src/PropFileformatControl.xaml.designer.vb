Partial Public Class PropFileformatControl
    Inherits System.Windows.Controls.UserControl
    Implements System.Windows.Markup.IComponentConnector
    
    Friend WithEvents l_Fileformat As System.Windows.Controls.Label
    
    Friend WithEvents l_Compression1 As System.Windows.Controls.Label
    
    Friend WithEvents l_Compression2 As System.Windows.Controls.Label
    
    Friend WithEvents l_Quality As System.Windows.Controls.Label
    
    Friend WithEvents l_Colormode As System.Windows.Controls.Label
    
    Friend WithEvents cb_Fileformat As System.Windows.Controls.ComboBox
    
    Friend WithEvents cb_CompressionTIFF As System.Windows.Controls.ComboBox
    
    Friend WithEvents cb_Compression As System.Windows.Controls.ComboBox
    
    Friend WithEvents Slider_Quality As System.Windows.Controls.Slider
    
    Friend WithEvents l_QualityValue As System.Windows.Controls.Label
    
    Friend WithEvents cb_Colormode As System.Windows.Controls.ComboBox
    
    Private _contentLoaded As Boolean
    
    '''<summary>
    '''InitializeComponent
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub InitializeComponent() Implements System.Windows.Markup.IComponentConnector.InitializeComponent
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Dim resourceLocater As System.Uri = New System.Uri("/PictureDudeIC;component/templates/settings/propfileformatcontrol.xaml.x"& _ 
                "aml", System.UriKind.Relative)
        
        System.Windows.Application.LoadComponent(Me, resourceLocater)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never),  _
     System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes"),  _
     System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Maintainability", "CA1502:AvoidExcessiveComplexity"),  _
     System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1800:DoNotCastUnnecessarily")>  _
    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements System.Windows.Markup.IComponentConnector.Connect
        If (connectionId = 1) Then
            Me.l_Fileformat = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 2) Then
            Me.l_Compression1 = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 3) Then
            Me.l_Compression2 = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 4) Then
            Me.l_Quality = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 5) Then
            Me.l_Colormode = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 6) Then
            Me.cb_Fileformat = CType(target,System.Windows.Controls.ComboBox)
            Return
        End If
        If (connectionId = 7) Then
            Me.cb_CompressionTIFF = CType(target,System.Windows.Controls.ComboBox)
            Return
        End If
        If (connectionId = 8) Then
            Me.cb_Compression = CType(target,System.Windows.Controls.ComboBox)
            Return
        End If
        If (connectionId = 9) Then
            Me.Slider_Quality = CType(target,System.Windows.Controls.Slider)
            Return
        End If
        If (connectionId = 10) Then
            Me.l_QualityValue = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 11) Then
            Me.cb_Colormode = CType(target,System.Windows.Controls.ComboBox)
            Return
        End If
        Me._contentLoaded = true
    End Sub
End Class
