Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightChildWindow
        Inherits System.Windows.Controls.UserControl
        
        '''<summary>
        '''LayoutRoot auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.StackPanel
        
        '''<summary>
        '''tbInfo auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents tbInfo As Global.System.Windows.Controls.TextBlock
        
        '''<summary>
        '''btInicioSesion auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents btInicioSesion As Global.System.Windows.Controls.Button
        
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightChildWindow.xaml", Global.System.UriKind.Relative)
                 )
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.StackPanel)
            Me.tbInfo = CType(Me.FindName("tbInfo"),Global.System.Windows.Controls.TextBlock)
            Me.btInicioSesion = CType(Me.FindName("btInicioSesion"),Global.System.Windows.Controls.Button)
        End Sub
    End Class
End Namespace
