Option Strict On
Option Explicit On


Partial Public Class MainPage
    
    '''<summary>
    '''Control LayoutRoot.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents LayoutRoot As Global.System.Windows.Controls.Grid
    
    '''<summary>
    '''Control ContentBorder.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents ContentBorder As Global.System.Windows.Controls.Border
    
    '''<summary>
    '''Control ContentFrame.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents ContentFrame As Global.System.Windows.Controls.Frame
    
    '''<summary>
    '''Control NavigationGrid.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents NavigationGrid As Global.System.Windows.Controls.Grid
    
    '''<summary>
    '''Control BrandingBorder.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents BrandingBorder As Global.System.Windows.Controls.Border
    
    '''<summary>
    '''Control BrandingStackPanel.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents BrandingStackPanel As Global.System.Windows.Controls.StackPanel
    
    '''<summary>
    '''Control ApplicationNameTextBlock.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents ApplicationNameTextBlock As Global.System.Windows.Controls.TextBlock
    
    '''<summary>
    '''Control LinksBorder.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents LinksBorder As Global.System.Windows.Controls.Border
    
    '''<summary>
    '''Control LinksStackPanel.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents LinksStackPanel As Global.System.Windows.Controls.StackPanel
    
    '''<summary>
    '''Control Link1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents Link1 As Global.System.Windows.Controls.HyperlinkButton
    
    '''<summary>
    '''Control Divider1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents Divider1 As Global.System.Windows.Shapes.Rectangle
    
    '''<summary>
    '''Control Link2.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents Link2 As Global.System.Windows.Controls.HyperlinkButton
    
    '''<summary>
    '''Control tbBienvenido.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents tbBienvenido As Global.System.Windows.Controls.TextBlock
    
    '''<summary>
    '''Control tbSeparador.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents tbSeparador As Global.System.Windows.Controls.TextBlock
    
    '''<summary>
    '''Control hlInicioSesion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Friend WithEvents hlInicioSesion As Global.System.Windows.Controls.HyperlinkButton
    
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
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApNavSilverlight;component/MainPage.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),Global.System.Windows.Controls.Grid)
        Me.ContentBorder = CType(Me.FindName("ContentBorder"),Global.System.Windows.Controls.Border)
        Me.ContentFrame = CType(Me.FindName("ContentFrame"),Global.System.Windows.Controls.Frame)
        Me.NavigationGrid = CType(Me.FindName("NavigationGrid"),Global.System.Windows.Controls.Grid)
        Me.BrandingBorder = CType(Me.FindName("BrandingBorder"),Global.System.Windows.Controls.Border)
        Me.BrandingStackPanel = CType(Me.FindName("BrandingStackPanel"),Global.System.Windows.Controls.StackPanel)
        Me.ApplicationNameTextBlock = CType(Me.FindName("ApplicationNameTextBlock"),Global.System.Windows.Controls.TextBlock)
        Me.LinksBorder = CType(Me.FindName("LinksBorder"),Global.System.Windows.Controls.Border)
        Me.LinksStackPanel = CType(Me.FindName("LinksStackPanel"),Global.System.Windows.Controls.StackPanel)
        Me.Link1 = CType(Me.FindName("Link1"),Global.System.Windows.Controls.HyperlinkButton)
        Me.Divider1 = CType(Me.FindName("Divider1"),Global.System.Windows.Shapes.Rectangle)
        Me.Link2 = CType(Me.FindName("Link2"),Global.System.Windows.Controls.HyperlinkButton)
        Me.tbBienvenido = CType(Me.FindName("tbBienvenido"),Global.System.Windows.Controls.TextBlock)
        Me.tbSeparador = CType(Me.FindName("tbSeparador"),Global.System.Windows.Controls.TextBlock)
        Me.hlInicioSesion = CType(Me.FindName("hlInicioSesion"),Global.System.Windows.Controls.HyperlinkButton)
    End Sub
End Class
