' Page whose content comes entirely from InitializeComponent and its markup.
Imports System.Windows.Controls

Namespace ApSilverlight
Partial Public Class MainPage
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
