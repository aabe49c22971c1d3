Namespace ApNavegacionSilverlight
    
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class MainPage
    
        Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
        Friend WithEvents ContentBorder As Global.System.Windows.Controls.Border
    
        Friend WithEvents ContentFrame As Global.System.Windows.Controls.Frame
    
        Friend WithEvents NavigationGrid As Global.System.Windows.Controls.Grid
    
        Friend WithEvents LinksBorder As Global.System.Windows.Controls.Border
    
        Friend WithEvents LinksStackPanel As Global.System.Windows.Controls.StackPanel
    
        Friend WithEvents Link1 As Global.System.Windows.Controls.HyperlinkButton
    
        Friend WithEvents Link2 As Global.System.Windows.Controls.HyperlinkButton
    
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
            Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApNavegacionSilverlight;component/MainPage.xaml", Global.System.UriKind.Relative))
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
            Me.ContentBorder = CType(Me.FindName("ContentBorder"),Global.System.Windows.Controls.Border)
            Me.ContentFrame = CType(Me.FindName("ContentFrame"),Global.System.Windows.Controls.Frame)
            Me.NavigationGrid = CType(Me.FindName("NavigationGrid"),Global.System.Windows.Controls.Grid)
            Me.LinksBorder = CType(Me.FindName("LinksBorder"),Global.System.Windows.Controls.Border)
            Me.LinksStackPanel = CType(Me.FindName("LinksStackPanel"),Global.System.Windows.Controls.StackPanel)
            Me.Link1 = CType(Me.FindName("Link1"),Global.System.Windows.Controls.HyperlinkButton)
            Me.Link2 = CType(Me.FindName("Link2"),Global.System.Windows.Controls.HyperlinkButton)
        End Sub
    End Class
End Namespace
