' Graphics page whose only logic reports a button click in a text block.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight
    
Partial Public Class SilverlightGraficos

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub Button_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)

        ' Each click writes the same fixed message, so repeated clicks show no change.
        tb.Text = "Acaba de hacer clic en el botón"

    End Sub
End Class
End Namespace
