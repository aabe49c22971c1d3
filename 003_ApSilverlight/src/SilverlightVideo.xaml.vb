Namespace ApSilverlight
Public Class SilverlightVideo
    Inherits System.Windows.Controls.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Cuando se pulsa el botón de reproducir
    Private Sub btReproducir_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        meReproductor.Play()
    End Sub

    ' Cuando se pulsa el botón de pausa
    Private Sub btPausa_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        meReproductor.Pause()
    End Sub

    ' Cuando se pulsa el botón de parar
    Private Sub btParar_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Stop, unlike Pause, returns the position to the start.
        meReproductor.Stop()
    End Sub

    ' Cuando acaba la reproducción
    Private Sub meReproductor_MediaEnded(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Stopping at the end rewinds, so the next Play starts from the beginning instead of the
        ' end.
        meReproductor.Stop()
    End Sub


End Class
End Namespace
