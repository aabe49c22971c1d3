Namespace ApSilverlight
    
    <Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightImage
        Inherits System.Windows.Controls.UserControl
        
        Friend WithEvents LayoutRoot As System.Windows.Controls.StackPanel
        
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
            System.Windows.Application.LoadComponent(Me, New System.Uri("/ApSilverlight;component/Paginas/SilverlightImage.xaml", System.UriKind.Relative)
                 )
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),System.Windows.Controls.StackPanel)
        End Sub
    End Class
End Namespace
