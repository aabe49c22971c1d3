Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightContentControl
        Inherits System.Windows.Controls.UserControl
        
        '''<summary>
        '''LayoutRoot auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
        
        '''<summary>
        '''spNomAp auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents spNomAp As Global.System.Windows.Controls.StackPanel
        
        '''<summary>
        '''tbNombre auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents tbNombre As Global.System.Windows.Controls.TextBox
        
        '''<summary>
        '''tbApellidos auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents tbApellidos As Global.System.Windows.Controls.TextBox
        
        '''<summary>
        '''tbTelefono auto-generated control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Friend WithEvents tbTelefono As Global.System.Windows.Controls.TextBox
        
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightContentControl.xaml", Global.System.UriKind.Relative)
                 )
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.spNomAp = CType(Me.FindName("spNomAp"),Global.System.Windows.Controls.StackPanel)
            Me.tbNombre = CType(Me.FindName("tbNombre"),Global.System.Windows.Controls.TextBox)
            Me.tbApellidos = CType(Me.FindName("tbApellidos"),Global.System.Windows.Controls.TextBox)
            Me.tbTelefono = CType(Me.FindName("tbTelefono"),Global.System.Windows.Controls.TextBox)
        End Sub
    End Class
End Namespace
