Imports System
Imports System.Linq
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Navigation
Imports System.Diagnostics


Namespace ApNavegacionSilverlight
Partial Public Class MainPage
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ContentFrame_Navigating(ByVal sender As Object, ByVal e As System.Windows.Navigation.NavigatingCancelEventArgs)
        'Se dispara antes de que se procese el proceso de navegación
		If (e.Uri.ToString.ToLower.Contains("pagprohibida.xaml")) Then
			e.Cancel = True
		End If
    End Sub

    Private Sub ContentFrame_NavigationFailed(ByVal sender As Object, ByVal e As System.Windows.Navigation.NavigationFailedEventArgs)
        'Se dispara cuando hay un error durante la navegación
		If TypeOf e.Exception Is ArgumentException Then
            ' Se establece a Handled para indicar que se ha manejado la excepción
            ' por lo que no necesita subir la excepción a la estructura.
            e.Handled = True
            ' Cuando se produce un error en la navegación se muestra el siguiente mensaje 
            Debug.WriteLine(e.Exception.Message)
		End If
    End Sub
End Class
End Namespace
