Imports System.Windows
Imports System.Windows.Controls
Imports Navegador
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ApNavSilverlightTests

    ''' <summary>
    ''' The start page is addressed as a component inside the ApNavegacionSilverlight assembly.
    ''' </summary>
    Private Const Inicio As String = "Frame ContentFrame source=/ApNavegacionSilverlight;component/Paginas/Inicio.xaml"

    ''' <summary>
    ''' Opens Login, fills in the user and password, and confirms. It returns the screen after OK,
    ''' so callers can check either the greeting or the error.
    ''' </summary>
    Private Shared Function IniciarSesion(s As Sesion, usuario As String, contraseña As String) As String
        s.Run("click hlInicioSesion")
        s.Run("type txtUsuario " & usuario)
        s.Run("type txtContraseña " & contraseña)
        Return s.Run("click OKButton")
    End Function

    <Fact>
    Public Sub StartShowsMainPageOnInicio()
        Using s As New Sesion("ApNavSilverlight")
            Dim pantalla = s.Screen()
            Assert.StartsWith("MainPage", pantalla)
            Assert.Contains(Inicio, pantalla)
            ' The current page's link is in ActiveLink state and the other in InactiveLink;
            ' clicking swaps them.
            Assert.Contains("Link1 content=""Inicio"" state=ActiveLink", pantalla)
            Assert.Contains("Link2 content=""Acerca de"" state=InactiveLink", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub LinksOpenTheirPagesAndSwapStates()
        Using s As New Sesion("ApNavSilverlight")
            Dim pantalla = s.Run("click Link2")
            Assert.Contains("Frame ContentFrame source=/About.xaml", pantalla)
            Assert.Contains("Link1 content=""Inicio"" state=InactiveLink", pantalla)
            Assert.Contains("Link2 content=""Acerca de"" state=ActiveLink", pantalla)
            Assert.Contains(Inicio, s.Run("click Link1"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingPageShowsErrorWindowThatOkCloses()
        Using s As New Sesion("ApNavSilverlight")
            ' "go" navigates to an address. A missing page opens an error window that quotes the
            ' address, and OK closes it.
            Assert.Contains("ErrorTextBox text=""Página no encontrada: ""/NoExiste.xaml""""", s.Run("go /NoExiste.xaml"))
            Assert.DoesNotContain("ErrorWindow", s.Run("click OKButton"))
        End Using
    End Sub

    <Fact>
    Public Sub SignInGreetsOnlyRightCredentials()
        Using s As New Sesion("ApNavSilverlight")
            s.Run("click hlInicioSesion")
            ' Cancel closes Login and leaves the link labelled "Iniciar sesión".
            Assert.DoesNotContain("Login", s.Run("click CancelButton"))
            Assert.Equal("Iniciar sesión", CStr(s.Find(Of HyperlinkButton)("hlInicioSesion").Content))

            ' Wrong credentials show a message. The OK on the next line dismisses it before the
            ' retry.
            Assert.Contains("Las credenciales no son correctas", IniciarSesion(s, "ana", "mala"))
            s.Run("click OKButton")

            Dim pantalla = IniciarSesion(s, "ana", "ana2010")
            Assert.Contains("tbBienvenido text=""Bienvenido, ana""", pantalla)
            ' The line break right after the quote proves the separator is shown, with no
            ' "collapsed" mark.
            Assert.Contains("tbSeparador text=""|""" & vbLf, pantalla)
            Assert.Contains("hlInicioSesion content=""Cerrar sesión""", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub SignInFailedCallShowsItsError()
        Using s As New Sesion("ApNavSilverlight")
            ' Disposing the Site makes service calls fail with "Connection refused". The failure
            ' shows in the error window, and the link stays as sign-in.
            s.Site.Dispose()
            Dim pantalla = IniciarSesion(s, "ana", "ana2010")
            Assert.Contains("ErrorTextBox text=""Error:" & vbLf & vbLf & "Connection refused", pantalla)
            Assert.Contains("hlInicioSesion content=""Iniciar sesión""", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub SignOutResetsTheBarAndShowsAFailedCall()
        Using s As New Sesion("ApNavSilverlight")
            IniciarSesion(s, "ana", "ana2010")
            s.Site.Dispose()
            ' Signing out resets the welcome text, collapses the separator and relabels the link,
            ' even though the sign-out call itself fails. The error is also shown.
            Dim pantalla = s.Run("click hlInicioSesion")
            Assert.Contains("tbBienvenido text=""""", pantalla)
            Assert.Contains("tbSeparador text=""|"" collapsed", pantalla)
            Assert.Contains("hlInicioSesion content=""Iniciar sesión""", pantalla)
            Assert.Contains("ErrorTextBox text=""Error:", pantalla)
            Assert.Contains("Connection refused", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub UnhandledErrorShowsErrorWindowAndTheAppGoesOn()
        Using s As New Sesion("ApNavSilverlight")
            ' An exception is queued on the UI dispatcher outside any handler, and the short wait
            ' lets it run. The app shows it with its stack trace and can still navigate
            ' afterwards.
            Deployment.Current.Dispatcher.BeginInvoke(New Action(Sub() Throw New InvalidOperationException("Fallo sin manejar")))
            Dim pantalla = s.Run("wait 0.01")
            Assert.Contains("ErrorTextBox text=""Fallo sin manejar", pantalla)
            Assert.Contains("at ApNavSilverlight.Tests.ApNavSilverlightTests", pantalla)
            s.Run("click OKButton")
            Assert.Contains("Frame ContentFrame source=/About.xaml", s.Run("click Link2"))
        End Using
    End Sub

End Class
