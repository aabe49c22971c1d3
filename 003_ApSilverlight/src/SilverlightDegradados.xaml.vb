' Initializes a page whose gradient content is defined entirely in its XAML markup.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight
Partial Public Class SilverlightDegradados
    Inherits UserControl

    Public Sub New()
        Me.InitializeComponent()
    End Sub

End Class
End Namespace
