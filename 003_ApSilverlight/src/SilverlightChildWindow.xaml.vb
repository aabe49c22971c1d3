' Shows a single reused Login child window for signing in. On a positive dialog result it greets
' the user and relabels the button. From then on, that label makes further clicks do nothing.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight
Partial Public Class SilverlightChildWindow

    ''' <summary>
    ''' The Login window is created once per page, so each Show reopens the same instance and its
    ''' Closed handler is attached only once.
    ''' </summary>
    Dim ventanaHija As Login = New Login()
    Public Sub New()

        InitializeComponent()
        AddHandler ventanaHija.Closed, AddressOf ventanaHija_Closed

    End Sub

    Private Sub btInicioSesion_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)

        ' After a successful login the button carries this text, so the login window cannot be
        ' shown a second time.
        If (btInicioSesion.Content.ToString() = "Cerrar sesión") Then
            Return
        End If

        ventanaHija.Show()
        Debug.WriteLine("Se invocó a Show")

    End Sub

    Private Sub ventanaHija_Closed(ByVal sender As Object, ByVal e As EventArgs)

        ' DialogResult is nullable, so a window closed without a result counts as not signed in.
        If (ventanaHija.DialogResult = True) Then

            tbInfo.Text = "Bienvenido " & ventanaHija.Usuario & " a este sitio Web."
            btInicioSesion.Content = "Cerrar sesión"

        End If

    End Sub


End Class
End Namespace
