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
End Class
