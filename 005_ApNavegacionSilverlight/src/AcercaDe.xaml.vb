Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Navigation

Namespace ApNavegacionSilverlight
Partial Public Class AcercaDe
    Inherits Page

    ''' <summary>
    ''' The frame constructs this page when Link2 navigates to /Paginas/AcercaDe.xaml.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnNavigatedTo(ByVal e As NavigationEventArgs)
        'Este método se llama si la página actual recibe una solicitud para navegar hasta ella.
    End Sub

End Class
End Namespace
