' Hosts the navigation frame and a link that signs a user in or out through a remote login
' service. Clicking the link either opens the Login dialog or clears the welcome header and calls
' SignOutAsync. When the dialog closes with a true result, its user name and password go to
' AuthenticateAsync, and the completion handler fills the header or shows an ErrorWindow. The
' link's own text is the sign-in state, so the strings set at sign-out and after authentication
' must match the one tested on click.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Navigation


Public Partial Class MainPage
    Inherits UserControl

#Region "Atributos"
    ''' <summary>
    ''' One dialog instance is reused for every sign-in, which is why its Closed handler is attached
    ''' only once, in the constructor.
    ''' </summary>
    Dim formLogin As New Login
    Dim svc As RefServicioLogin.LoginClient = Nothing
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        AddHandler Me.formLogin.Closed, AddressOf formLogin_Closed

        ' The address is resolved against the package source, so a package in ClientBin/App.xap
        ' reaches Login.svc one folder up.
        Me.svc = New RefServicioLogin.LoginClient("CustomBinding_Login", New Uri(Application.Current.Host.Source, "../Login.svc").AbsoluteUri)
        AddHandler Me.svc.AuthenticateCompleted, AddressOf Me.svc_AuthenticateCompleted
        AddHandler Me.svc.SignOutCompleted, AddressOf Me.svc_SignOutCompleted
    End Sub
#End Region

#Region "Manejadores del navegador"
    Private Sub ContentFrame_Navigated(ByVal sender As Object, ByVal e As NavigationEventArgs) Handles ContentFrame.Navigated
        ' If the navigated uri is the current uri, highlight it.
        ' Otherwise, don't highlight any buttons.
        For Each child As UIElement In LinksStackPanel.Children
            Dim hb As HyperlinkButton = TryCast(child, HyperlinkButton)
            If hb IsNot Nothing AndAlso hb.NavigateUri IsNot Nothing Then

                If hb.NavigateUri = e.Uri Then
                    VisualStateManager.GoToState(hb, "ActiveLink", True)
                Else
                    VisualStateManager.GoToState(hb, "InactiveLink", True)
                End If
            End If
        Next
    End Sub

    Private Sub ContentFrame_NavigationFailed(ByVal sender As Object, ByVal e As NavigationFailedEventArgs) Handles ContentFrame.NavigationFailed
        ' Marking it handled keeps the frame from raising the failure as an exception.
        e.Handled = True
        Dim errorWindow As ChildWindow = New ErrorWindow(e.Uri)
        errorWindow.Show()
    End Sub
#End Region

#Region "Métodos y eventos"
    Private Sub hlInicioSesion_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        If Me.hlInicioSesion.Content.ToString = "Iniciar sesión" Then
            Me.formLogin.Show()
        Else 'aquí debemos cerrar sesión
            ' The header is reset before the service replies, and SignOutCompleted only reports
            ' errors, so a failed sign-out still leaves the page looking signed out.
            Me.tbBienvenido.Text = ""
            Me.tbSeparador.Visibility = System.Windows.Visibility.Collapsed
            Me.hlInicioSesion.Content = "Iniciar sesión"

            'llamamos al método de sign out de WCF 
            Me.svc.SignOutAsync()
        End If
    End Sub

    Private Sub formLogin_Closed(sender As Object, e As EventArgs)
        ' DialogResult is nullable; an unset result compares to Nothing, which If treats as false,
        ' so only an accepted dialog authenticates.
        If Me.formLogin.DialogResult = True Then
            Me.svc.AuthenticateAsync(Me.formLogin.txtUsuario.Text, Me.formLogin.txtContraseña.Password)
        End If
    End Sub

    Private Sub svc_AuthenticateCompleted(ByVal sender As Object, ByVal e As RefServicioLogin.AuthenticateCompletedEventArgs)
        If e.Error IsNot Nothing Then
            Dim errorWindow As ChildWindow = New ErrorWindow("Error:", e.Error.Message)
            errorWindow.Show()
        ElseIf e.Result Then
            Me.tbSeparador.Visibility = System.Windows.Visibility.Visible
            ' The name is read from the dialog when the reply arrives, not from the value that was
            ' sent.
            Me.tbBienvenido.Text = "Bienvenido, " + Me.formLogin.txtUsuario.Text
            Me.hlInicioSesion.Content = "Cerrar sesión"
        Else
            Dim errorWindow As ChildWindow = New ErrorWindow("Error:", "Las credenciales no son correctas")
            errorWindow.Show()
        End If
    End Sub

    Private Sub svc_SignOutCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            Dim errorWindow As ChildWindow = New ErrorWindow("Error:", e.Error.Message)
            errorWindow.Show()
        End If
    End Sub

#End Region


End Class
