Imports Navegador
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class NavegacionTests

    <Fact>
    Public Sub StartShowsMainPageWithInicioInItsFrame()
        Using s As New Sesion("ApNavegacionSilverlight")
            Dim pantalla = s.Screen()
            Assert.StartsWith("MainPage", pantalla)
            ' Here the frame source is a relative page path, not a component address.
            Assert.Contains("Frame ContentFrame source=/Paginas/Inicio.xaml", pantalla)
            Assert.Contains("Inicio title=""Inicio""", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub LinksOpenTheirPages()
        Using s As New Sesion("ApNavegacionSilverlight")
            Assert.Contains("AcercaDe title=""Acerca de""", s.Run("click Link2"))
            Assert.Contains("Inicio title=""Inicio""", s.Run("click Link1"))
        End Using
    End Sub

    <Fact>
    Public Sub ForbiddenPageIsCancelled()
        Using s As New Sesion("ApNavegacionSilverlight")
            ' Navigating to the forbidden page is cancelled. The frame stays on Inicio, and
            ' nothing is logged or passed to the page.
            Dim pantalla = s.Run("go /Paginas/PagProhibida.xaml")
            Assert.Contains("source=/Paginas/Inicio.xaml", pantalla)
            Assert.DoesNotContain("debug:", pantalla)
            Assert.DoesNotContain("script:", pantalla)
        End Using
    End Sub

    <Fact>
    Public Sub AddressWithoutSlashFailsWithArgumentExceptionThatIsHandled()
        Using s As New Sesion("ApNavegacionSilverlight")
            ' An address without a leading slash raises the relative-URI ArgumentException. It is
            ' written only to the debug output, and navigation keeps working.
            Dim pantalla = s.Run("go Inicio.xaml")
            Assert.Contains("debug: Navigation is only supported to relative URIs", pantalla)
            Assert.DoesNotContain("script:", pantalla)
            Assert.Contains("AcercaDe", s.Run("click Link2"))
        End Using
    End Sub

    <Fact>
    Public Sub OtherFailuresAreReportedToThePage()
        Using s As New Sesion("ApNavegacionSilverlight")
            ' Any other navigation failure is passed to the host page as a script error. The error
            ' names the missing component path, and the app keeps navigating.
            Dim pantalla = s.Run("go /NoExiste.xaml")
            Assert.Contains("script: throw new Error(""Unhandled Error in Silverlight Application No file was found at the location '/ApNavegacionSilverlight;component/NoExiste.xaml'.", pantalla)
            Assert.Contains("AcercaDe", s.Run("click Link2"))
        End Using
    End Sub

End Class
