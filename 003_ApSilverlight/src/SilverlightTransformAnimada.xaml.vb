Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation

Namespace ApSilverlight
''' <summary>
''' Stop runs its own storyboard; both storyboards are stopped only when that one completes.
''' </summary>
Public Class SilverlightTransformAnimada
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Se ejecuta al apretar el botón de inicio
    Private Sub Inicio_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Selecciono animación sólo si está parada
        If Me.sbRotacionHexagono.GetCurrentState() = ClockState.Stopped Then
            ' Selecciono bloque
            Storyboard.SetTarget(Me.sbRotacionHexagono, Me.Hexagono.RenderTransform)
            ' La empiezo
            sbRotacionHexagono.Begin()
        End If
    End Sub

    ' Se ejecuta al apretar el botón de pausa
    Private Sub Pausa_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Pongo animación en pausa	
        sbRotacionHexagono.Pause()
    End Sub

    ' Se ejecuta cuando se pulsa el botón de continuar
    Private Sub Continuar_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Resume only affects a paused storyboard.
        sbRotacionHexagono.Resume()
    End Sub

    ' Se ejecuta cuando se pulsa el botón de parar
    Private Sub Parar_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Lanzo la animación de parada sólo si no está ya en marcha
        If sbPararRotHexagono.GetCurrentState() = ClockState.Stopped Then
            ' Selecciono bloque
            Storyboard.SetTarget(sbPararRotHexagono, Hexagono.RenderTransform)
            ' La empiezo
            sbPararRotHexagono.Begin()
        End If
    End Sub

    ' Cuando termine la animación del parado
    Private Sub sbPararRotHexagono_Completed(sender As Object, e As System.EventArgs)
        ' A completed storyboard may hold its end values instead of reporting Stopped; stopping it
        ' lets the check in Parar_Click pass again.
        sbPararRotHexagono.Stop()
        ' Stopping the rotation resets it, so Inicio_Click can begin it again.
        sbRotacionHexagono.Stop()
    End Sub

End Class
End Namespace
