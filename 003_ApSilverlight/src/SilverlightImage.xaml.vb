' Image page built from its markup alone. Its Loaded handler does no work, so nothing changes
' after loading.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight
Partial Public Class SilverlightImage

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub UserControl_Loaded(ByVal sender As Object, ByVal e As RoutedEventArgs)
    End Sub
End Class
End Namespace
