Option Strict On
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Controls.Primitives

Namespace ApSilverlight
''' <summary>
''' Text is printed only by the two buttons and by a change of tab.
''' </summary>
Public Class SilverlightTabControl
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    ' --------------------------------------------------------------------
    ' Detectar posición en el tabcontrol
    '
    Private Sub tabControl1_SelectionChanged(sender As Object, e As System.Windows.Controls.SelectionChangedEventArgs)
        Dim tc As TabControl = TryCast(sender, TabControl)
        Dim tab As TabItem = TryCast(e.AddedItems(0), TabItem)
        ' SelectedIndex is zero-based, so the first tab prints 0.
        System.Diagnostics.Debug.WriteLine("Página: " & tc.SelectedIndex)
    End Sub

    ' Se ejecuta cuando se pulsa el botón 1
    ' Mira si la opción 1 está seleccionada y en ese caso la imprime
    Private Sub bt1_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' IsChecked is a nullable Boolean; the comparison is true only when checked, so unchecked
        ' and indeterminate boxes print nothing.
        If (cb1.IsChecked = True) Then
            System.Diagnostics.Debug.WriteLine("Opción 1 seleccionada")
        End If
    End Sub

    ' Se ejecuta cuando se pulsa el botón 2
    ' Mira si la opción 4 está seleccionada y en ese caso la imprime
    Private Sub bt2_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' Same rule as bt1: only a definite check of cb4 prints.
        If (cb4.IsChecked = True) Then
            System.Diagnostics.Debug.WriteLine("Opción 4 seleccionada")
        End If
    End Sub
End Class
End Namespace
