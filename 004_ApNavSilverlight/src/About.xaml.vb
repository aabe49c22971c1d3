' Defines a navigation page that loads its XAML layout and does nothing when navigated to.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Navigation

Partial Public Class About
    Inherits Page
#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    Protected Overrides Sub OnNavigatedTo(ByVal e As NavigationEventArgs)
    End Sub

End Class
