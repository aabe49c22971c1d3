Namespace ApSilverlight
    
    <Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightAutoCompleteBox
        Inherits System.Windows.Controls.UserControl
        
        Friend WithEvents LayoutRoot As System.Windows.Controls.Grid
        
        Friend WithEvents acbProvincias As System.Windows.Controls.AutoCompleteBox
        
        Friend WithEvents popUpProvincias As System.Windows.Controls.Primitives.Popup
        
        Private _contentLoaded As Boolean
        
        '''<summary>
        '''InitializeComponent
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub InitializeComponent()
            If _contentLoaded Then
                Return
            End If
            _contentLoaded = true
            System.Windows.Application.LoadComponent(Me, New System.Uri("/ApSilverlight;component/Paginas/SilverlightAutoCompleteBox.xaml", System.UriKind.Relative)
                 )
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),System.Windows.Controls.Grid)
            Me.acbProvincias = CType(Me.FindName("acbProvincias"),System.Windows.Controls.AutoCompleteBox)
            Me.popUpProvincias = CType(Me.FindName("popUpProvincias"),System.Windows.Controls.Primitives.Popup)
        End Sub
    End Class
End Namespace
