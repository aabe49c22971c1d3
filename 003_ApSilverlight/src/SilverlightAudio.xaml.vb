' Drives a MediaElement from play, pause, stop, mute, repeat, volume and balance controls, and
' keeps a position slider and status text in step with playback. A DispatcherTimer polls the
' position every 0.1 s. Play and slider release start it; pause, stop and a non-repeating end stop
' it. Pressing on the slider pauses and releasing seeks, so the timer does not move the thumb
' while the user drags it.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Threading
Namespace ApSilverlight
Public Partial Class SilverlightAudio
    Inherits UserControl
    Dim temporizador As DispatcherTimer

    Public Sub New()
        InitializeComponent()
        Me.temporizador = New DispatcherTimer()
        Me.temporizador.Interval = TimeSpan.FromSeconds(0.1)
        AddHandler Me.temporizador.Tick, AddressOf Temporizador_Tick
        ' True registers the handlers for events already marked handled; Slider consumes
        ' left-button events itself, so ordinary handlers would not run.
        sliderPosicion.AddHandler(MouseLeftButtonDownEvent, New MouseButtonEventHandler(AddressOf Me.sliderPosicion_MouseLeftButtonDown), True)
        sliderPosicion.AddHandler(MouseLeftButtonUpEvent, New MouseButtonEventHandler(AddressOf Me.sliderPosicion_MouseLeftButtonUp), True)
    End Sub

    ''' <summary>
    ''' Runs every 0.1 s while playing. A time of 00:00:12.3400000 is shown as 00:00:12.34; a whole
    ''' second such as 00:00:10 has no fraction and is shown as it is.
    ''' </summary>
    Private Sub Temporizador_Tick(sender As Object, e As EventArgs)
        Dim posicion As String = Me.meReproductor.Position.ToString()
        Me.tbkEstado.Text = If(posicion.Contains("."), posicion.TrimEnd("0"c), posicion)
        ' The slider works in seconds, like the Maximum set in meReproductor_MediaOpened, so 12.34
        ' s of a 60 s track puts the thumb about a fifth of the way along.
        Me.sliderPosicion.Value = Me.meReproductor.Position.TotalSeconds
    End Sub

    Private Sub meReproductor_MediaOpened(sender As Object, e As RoutedEventArgs)
        Me.sliderPosicion.Maximum = Me.meReproductor.NaturalDuration.TimeSpan.TotalSeconds
    End Sub

    Private Sub btReproducir_Click(sender As Object, e As RoutedEventArgs)
        Me.temporizador.Start()
        Me.meReproductor.Play()
    End Sub

    Private Sub btParar_Click(sender As Object, e As RoutedEventArgs)
        Me.meReproductor.[Stop]()
        Me.temporizador.[Stop]()
    End Sub

    Private Sub btPausa_Click(sender As Object, e As RoutedEventArgs)
        Me.meReproductor.Pause()
        Me.temporizador.[Stop]()
    End Sub

    Private Sub meReproductor_MediaEnded(sender As Object, e As RoutedEventArgs)
        ' IsChecked is a nullable Boolean; comparing it with True treats an indeterminate box as
        ' unchecked. When repeating, the timer keeps running.
        If Me.chbRepetir.IsChecked = True Then
            Me.meReproductor.Position = TimeSpan.Zero
            Me.meReproductor.Play()
        Else
            Me.temporizador.[Stop]()
        End If
    End Sub

    Private Sub chbSilencio_Click(sender As Object, e As RoutedEventArgs)
        Me.meReproductor.IsMuted = Me.chbSilencio.IsChecked
    End Sub

    Private Sub meReproductor_MediaFailed(sender As Object, e As ExceptionRoutedEventArgs)
        Me.tbkEstado.Text = e.ErrorException.Message
    End Sub

    Private Sub meReproductor_CurrentStateChanged(sender As Object, e As RoutedEventArgs)
        Me.tbkEstado.Text = Me.meReproductor.CurrentState.ToString()
    End Sub

    Private Sub sliderVolumen_ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double))
        ' Skips the update while meReproductor is still Nothing, as when the slider raises
        ' ValueChanged during InitializeComponent.
        If Me.meReproductor IsNot Nothing Then
            Me.meReproductor.Volume = Me.sliderVolumen.Value
        End If
    End Sub

    Private Sub sliderBalance_ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double))
        If Me.meReproductor IsNot Nothing Then
            Me.meReproductor.Balance = Me.sliderBalance.Value
        End If
    End Sub

    Private Sub sliderPosicion_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs)
        ' Reuses the pause handler so the timer stops too; e is Nothing, which that handler never
        ' reads.
        btPausa_Click(btPausa, Nothing)
    End Sub

    Private Sub sliderPosicion_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs)
        Me.meReproductor.Position = TimeSpan.FromSeconds(Me.sliderPosicion.Value)
        Me.meReproductor.Play()
        Me.temporizador.Start()
    End Sub

End Class
End Namespace
