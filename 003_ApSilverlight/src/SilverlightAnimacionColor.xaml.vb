' A mouse click starts the sbColorFondoHexagono storyboard, which InitializeComponent loads from
' the markup.
Imports System.Windows.Controls
Imports System.Windows.Input

Namespace ApSilverlight
Public Partial Class SilverlightAnimacionColor
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Mouse_Clicked(sender As Object, e As MouseButtonEventArgs)
        Me.sbColorFondoHexagono.Begin()
    End Sub
End Class
End Namespace
