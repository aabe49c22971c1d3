Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightAnimacionColor
    
        Friend WithEvents sbColorFondoHexagono As Global.System.Windows.Media.Animation.Storyboard
    
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
        Friend WithEvents Hexagono As Global.System.Windows.Shapes.Polygon
    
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/SilverlightAnimacionColor.xaml", Global.System.UriKind.Relative))
            Me.sbColorFondoHexagono = CType(Me.FindName("sbColorFondoHexagono"),Global.System.Windows.Media.Animation.Storyboard)
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.Hexagono = CType(Me.FindName("Hexagono"),Global.System.Windows.Shapes.Polygon)
        End Sub
    End Class
End Namespace
