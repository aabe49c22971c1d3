Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class MainPage
    
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
        Friend WithEvents contenedorPag As Global.System.Windows.Controls.Border
    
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/MainPage.xaml", Global.System.UriKind.Relative))
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.contenedorPag = CType(Me.FindName("contenedorPag"),Global.System.Windows.Controls.Border)
        End Sub
    End Class
End Namespace
