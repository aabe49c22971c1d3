' Binds the control's markup to a sample person object.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight

Partial Public Class SilverlightContentControl
    Inherits UserControl

    Public Sub New()
        InitializeComponent()

        ' Four placeholder strings give the XAML bindings visible values.
        Me.DataContext = New CPersona("dd/MM/yy", "Apellidos", "Nombre", "123456789")

    End Sub

End Class
End Namespace
