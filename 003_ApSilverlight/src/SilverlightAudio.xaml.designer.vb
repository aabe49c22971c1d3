Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightAudio
    
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
        Friend WithEvents meReproductor As Global.System.Windows.Controls.MediaElement
    
        Friend WithEvents btReproducir As Global.System.Windows.Controls.Button
    
        Friend WithEvents btParar As Global.System.Windows.Controls.Button
    
        Friend WithEvents btPausa As Global.System.Windows.Controls.Button
    
        Friend WithEvents chbRepetir As Global.System.Windows.Controls.CheckBox
    
        Friend WithEvents chbSilencio As Global.System.Windows.Controls.CheckBox
    
        Friend WithEvents sliderVolumen As Global.System.Windows.Controls.Slider
    
        Friend WithEvents sliderBalance As Global.System.Windows.Controls.Slider
    
        Friend WithEvents sliderPosicion As Global.System.Windows.Controls.Slider
    
        Friend WithEvents tbkEstado As Global.System.Windows.Controls.TextBlock
    
        Private _contentLoaded As Boolean
    
        '''<summary>
        '''InitializeComponent
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub InitializeComponent()
            If _contentLoaded Then
                Return
            End If
            _contentLoaded = true
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/SilverlightAudio.xaml", Global.System.UriKind.Relative))
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.meReproductor = CType(Me.FindName("meReproductor"),Global.System.Windows.Controls.MediaElement)
            Me.btReproducir = CType(Me.FindName("btReproducir"),Global.System.Windows.Controls.Button)
            Me.btParar = CType(Me.FindName("btParar"),Global.System.Windows.Controls.Button)
            Me.btPausa = CType(Me.FindName("btPausa"),Global.System.Windows.Controls.Button)
            Me.chbRepetir = CType(Me.FindName("chbRepetir"),Global.System.Windows.Controls.CheckBox)
            Me.chbSilencio = CType(Me.FindName("chbSilencio"),Global.System.Windows.Controls.CheckBox)
            Me.sliderVolumen = CType(Me.FindName("sliderVolumen"),Global.System.Windows.Controls.Slider)
            Me.sliderBalance = CType(Me.FindName("sliderBalance"),Global.System.Windows.Controls.Slider)
            Me.sliderPosicion = CType(Me.FindName("sliderPosicion"),Global.System.Windows.Controls.Slider)
            Me.tbkEstado = CType(Me.FindName("tbkEstado"),Global.System.Windows.Controls.TextBlock)
        End Sub
    End Class
End Namespace
