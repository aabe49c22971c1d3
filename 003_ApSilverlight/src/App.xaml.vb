Imports System.Windows

Namespace ApSilverlight
Partial Public Class App
    Inherits Application

    ''' <summary>
    ''' InitializeComponent loads the markup-declared resources before Startup fires.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub Application_Startup(ByVal o As Object, ByVal e As StartupEventArgs) Handles Me.Startup
        ' The tests' screens begin at MainPage because it is set as the root here.
        Me.RootVisual = New MainPage()
    End Sub

End Class
End Namespace
