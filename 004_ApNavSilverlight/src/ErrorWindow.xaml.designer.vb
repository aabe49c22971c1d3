<Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
Partial Public Class ErrorWindow
    
    Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
    Friend WithEvents IntroductoryText As Global.System.Windows.Controls.TextBlock
    
    Friend WithEvents ContentStackPanel As Global.System.Windows.Controls.StackPanel
    
    Friend WithEvents LabelText As Global.System.Windows.Controls.TextBlock
    
    Friend WithEvents ErrorTextBox As Global.System.Windows.Controls.TextBox
    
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
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApNavSilverlight;component/ErrorWindow.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
        Me.IntroductoryText = CType(Me.FindName("IntroductoryText"),Global.System.Windows.Controls.TextBlock)
        Me.ContentStackPanel = CType(Me.FindName("ContentStackPanel"),Global.System.Windows.Controls.StackPanel)
        Me.LabelText = CType(Me.FindName("LabelText"),Global.System.Windows.Controls.TextBlock)
        Me.ErrorTextBox = CType(Me.FindName("ErrorTextBox"),Global.System.Windows.Controls.TextBox)
        Me.OKButton = CType(Me.FindName("OKButton"),Global.System.Windows.Controls.Button)
    End Sub
End Class
