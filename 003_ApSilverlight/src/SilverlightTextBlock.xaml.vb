' Code-behind that only loads this text block control's XAML layout.
Namespace ApSilverlight
Public Class SilverlightTextBlock
    Inherits System.Windows.Controls.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
