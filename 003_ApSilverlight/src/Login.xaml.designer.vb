Namespace ApSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class Login
    
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
        Public WithEvents txtUsuario As Global.System.Windows.Controls.TextBox
    
        Public WithEvents txtContraseña As Global.System.Windows.Controls.PasswordBox
    
        Friend WithEvents CancelButton As Global.System.Windows.Controls.Button
    
        Friend WithEvents OKButton As Global.System.Windows.Controls.Button
    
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Login.xaml", Global.System.UriKind.Relative))
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.txtUsuario = CType(Me.FindName("txtUsuario"),Global.System.Windows.Controls.TextBox)
            Me.txtContraseña = CType(Me.FindName("txtContraseña"),Global.System.Windows.Controls.PasswordBox)
            Me.CancelButton = CType(Me.FindName("CancelButton"),Global.System.Windows.Controls.Button)
            Me.OKButton = CType(Me.FindName("OKButton"),Global.System.Windows.Controls.Button)
        End Sub
    End Class
End Namespace
