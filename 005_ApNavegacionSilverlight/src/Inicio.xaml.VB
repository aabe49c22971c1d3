Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Navigation

Namespace ApNavegacionSilverlight
Partial Public Class Inicio
    Inherits Page

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnNavigatedTo(ByVal e As NavigationEventArgs)
        'This method is called when the current page receives a request to navigate to it: such as when clicking a HyperlinkButton in the Page or from the code behind.
    End Sub

End Class
End Namespace
