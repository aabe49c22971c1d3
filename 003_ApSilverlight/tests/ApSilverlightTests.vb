Imports System.ComponentModel.DataAnnotations
Imports ApSilverlight
Imports Navegador
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Run sends one command to a Sesion and returns the resulting screen as text. Screen returns the
''' screen without acting. The assembly attribute makes these tests run one at a time.
''' </summary>
Public Class ApSilverlightTests

    <Fact>
    Public Sub StartShowsMainPage()
        Using s As New Sesion("ApSilverlight")
            ' The screen is an indented tree: each nesting level adds two spaces, so the Border
            ' sits inside the Grid, which sits inside MainPage.
            Assert.StartsWith("MainPage" & vbLf & "  Grid LayoutRoot" & vbLf & "    Border contenedorPag", s.Screen())
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnHexagonBeginsColourStoryboard()
        ' The second argument names the page that the session opens.
        Using s As New Sesion("ApSilverlight", "SilverlightAnimacionColor")
            Assert.Contains("sbColorFondoHexagono Stopped", s.Screen())
            Assert.Contains("sbColorFondoHexagono Active", s.Run("click Hexagono"))
        End Using
    End Sub

    <Fact>
    Public Sub AudioPlaysPausesStopsAndFollowsItsControls()
        Using s As New Sesion("ApSilverlight", "SilverlightAudio")
            s.Run("click btReproducir")
            ' After 1.55 s the status text shows the position as hours:minutes:seconds with one
            ' decimal, here 00:00:01.5.
            Assert.Contains("tbkEstado text=""00:00:01.5""", s.Run("wait 1.55"))
            ' Pausing keeps the position reached at 1.55 s.
            Assert.Contains("state=Paused position=1.55s", s.Run("click btPausa"))
            Assert.Contains("muted=True", s.Run("click chbSilencio"))
            Assert.Contains("volume=0.8", s.Run("set sliderVolumen 0.8"))
            Assert.Contains("balance=-0.5", s.Run("set sliderBalance -0.5"))
            ' Moving the position slider seeks to 2.5 s and playback goes on.
            Assert.Contains("state=Playing position=2.50s", s.Run("set sliderPosicion 2.5"))
            s.Run("click chbRepetir")
            ' With repeat on, 2.5 s plus 0.9 s would be 3.4 s, yet the position reads 0.40 s.
            ' Playback wrapped to the start instead of stopping.
            Assert.Contains("state=Playing position=0.40s", s.Run("wait 0.9"))
            ' Stop resets the position to zero.
            Assert.Contains("state=Stopped position=0.00s", s.Run("click btParar"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoCompleteSuggestsProvincesAndShowsItsHint()
        Using s As New Sesion("ApSilverlight", "SilverlightAutoCompleteBox")
            ' Typing "Va" offers the matching provinces, in the order listed.
            Assert.Contains("suggestions=[Valencia, Valladolid]", s.Run("type acbProvincias Va"))
            ' Focusing the box opens the hint popup, and clicking the popup closes it.
            Assert.Contains("popUpProvincias open", s.Run("focus acbProvincias"))
            Assert.Contains("popUpProvincias closed", s.Run("click popUpProvincias"))
        End Using
        Dim control As New SilverlightAutoCompleteBox()
        ' Filtro is called with empty search text in both calls, so only the phone given as t
        ' decides the result: 686111222 passes and 636111222 does not.
        Assert.True(control.Filtro("", New CPersona(t:="686111222")))
        Assert.False(control.Filtro("", New CPersona(t:="636111222")))
    End Sub

    <Fact>
    Public Sub ChosenDateIsShown()
        Using s As New Sesion("ApSilverlight", "SilverlightCalendar")
            ' The expected text uses Date.ToString, so it follows the current culture. Both the
            ' calendar and the date picker write into the same box.
            Assert.Contains("btxFecha text=""" & New Date(2026, 12, 15).ToString() & """", s.Run("set calendario 2026-12-15"))
            Assert.Contains("btxFecha text=""" & New Date(2027, 1, 2).ToString() & """", s.Run("set recolectorFechas 2027-01-02"))
        End Using
    End Sub

    <Fact>
    Public Sub LoginGreetsOnAceptarOnly()
        Using s As New Sesion("ApSilverlight", "SilverlightChildWindow")
            Assert.Contains("Login title=""Login""", s.Run("click btInicioSesion"))
            s.Run("type txtUsuario ana")
            ' Cancel closes Login without a greeting, even though a user name was typed, and
            ' tbInfo stays empty.
            Dim cancelado = s.Run("click CancelButton")
            Assert.Contains("tbInfo text=""""", cancelado)
            Assert.DoesNotContain("Login", cancelado)
            s.Run("click btInicioSesion")
            ' OK greets by the typed name and relabels the button "Cerrar sesión". The next click
            ' signs out without reopening Login.
            Dim pantalla = s.Run("click OKButton")
            Assert.Contains("tbInfo text=""Bienvenido ana a este sitio Web.""", pantalla)
            Assert.Contains("btInicioSesion content=""Cerrar sesión""", pantalla)
            Assert.DoesNotContain("Login", s.Run("click btInicioSesion"))
        End Using
    End Sub

    <Fact>
    Public Sub BoxesEditCPersonaAndShowItsMessages()
        Using s As New Sesion("ApSilverlight", "SilverlightContentControl")
            ' The CPersona bound to tbNombre is captured so the test can check what the model
            ' holds after each input.
            Dim persona = CType(s.Find(Of System.Windows.Controls.TextBox)("tbNombre").DataContext, CPersona)
            Assert.Contains("tbTelefono text=""123456789""", s.Screen())
            Assert.Contains("tbNombre text=""Ana2"" error=""No se permiten ni números ni caracteres especiales""", s.Run("type tbNombre Ana2"))
            Assert.Contains("tbApellidos text="""" error=""Se requieren los apellidos""", s.Run("type tbApellidos"))
            Assert.Contains("error=""Debe haber entre 9 y 12 caracteres", s.Run("type tbTelefono 12345678"))
            ' After the rejected inputs, Nombre and Telefono still hold their earlier values.
            ' Invalid text never reaches the model.
            Assert.Equal("Apellidos", persona.Nombre)
            Assert.Equal("123456789", persona.Telefono)
            ' A valid name clears the error and is stored.
            Assert.DoesNotContain("tbNombre text=""Ana"" error", s.Run("type tbNombre Ana"))
            Assert.Equal("Ana", persona.Nombre)
        End Using
    End Sub

    <Theory>
    <InlineData("Nombre", "María José", True)>
    <InlineData("Nombre", "Ana2", False)>
    <InlineData("Apellidos", "", False)>
    <InlineData("Telefono", "+34 686 111", True)>
    <InlineData("Telefono", "12345678", False)>
    Public Sub CPersonaRules(propiedad As String, valor As String, valido As Boolean)
        ' CallByName reads and sets properties by name, so one test covers three properties. A
        ' valid value is stored. An invalid value throws ValidationException and leaves the old
        ' value in place. "+34 686 111" has 11 characters, inside the 9–12 range. "12345678" has 8
        ' characters, outside it.
        Dim persona As New CPersona("01/01/80", "Ana", "Ruiz", "686111222")
        Dim antes = CStr(CallByName(persona, propiedad, CallType.Get))
        ' Assert.Throws needs an Action, hence the setter is wrapped in a Sub lambda.
        Dim asignar = Sub() CallByName(persona, propiedad, CallType.Let, valor)
        If valido Then
            asignar()
            Assert.Equal(valor, CStr(CallByName(persona, propiedad, CallType.Get)))
        Else
            Assert.Throws(Of ValidationException)(asignar)
            Assert.Equal(antes, CStr(CallByName(persona, propiedad, CallType.Get)))
        End If
    End Sub

    <Fact>
    Public Sub ButtonWritesItsText()
        Using s As New Sesion("ApSilverlight", "SilverlightGraficos")
            Assert.Contains("tb text=""Acaba de hacer clic en el botón""", s.Run("click btClic"))
        End Using
    End Sub

    <Fact>
    Public Sub TabsAndButtonsLogTheirOptions()
        Using s As New Sesion("ApSilverlight", "SilverlightTabControl")
            ' Selecting tab index 1 writes "Página: 1" to the debug output, which appears as
            ' "debug:" lines on the screen.
            Assert.Contains("debug: Página: 1", s.Run("set tabControl1 1"))
            ' A button logs nothing until its checkbox is checked. After that it logs that option.
            Assert.DoesNotContain("debug:", s.Run("click bt2"))
            s.Run("click cb4")
            Assert.Contains("debug: Opción 4 seleccionada", s.Run("click bt2"))
            s.Run("set tabControl1 0")
            Assert.DoesNotContain("debug:", s.Run("click bt1"))
            s.Run("click cb1")
            Assert.Contains("debug: Opción 1 seleccionada", s.Run("click bt1"))
        End Using
    End Sub

    <Fact>
    Public Sub RotationStartsPausesResumesAndStops()
        Using s As New Sesion("ApSilverlight", "SilverlightTransformAnimada")
            s.Run("click btInicio")
            s.Run("wait 1")
            ' Pausing after 1 s holds the storyboard at 1.00s. The paused second adds nothing, so
            ' resuming plus 0.5 s reads 1.50s.
            Assert.Contains("sbRotacionHexagono Active paused at=1.00s", s.Run("click btPausa"))
            s.Run("wait 1")
            s.Run("click btContinuar")
            Assert.Contains("sbRotacionHexagono Active at=1.50s", s.Run("wait 0.5"))
            ' Stop starts a separate stopping storyboard. After 1.1 s both storyboards are
            ' Stopped, and Start can run the rotation again.
            Assert.Contains("sbPararRotHexagono Active", s.Run("click btParar"))
            Dim parado = s.Run("wait 1.1")
            Assert.Contains("sbRotacionHexagono Stopped", parado)
            Assert.Contains("sbPararRotHexagono Stopped", parado)
            Assert.Contains("sbRotacionHexagono Active", s.Run("click btInicio"))
        End Using
    End Sub

    <Fact>
    Public Sub ClickGivesTheHexagonTheMatrix()
        Using s As New Sesion("ApSilverlight", "SilverlightTransformaciones")
            ' One click sets both the blue fill and a full matrix transform on the hexagon.
            Assert.Contains("Hexagono fill=#FF0000FF transform=Matrix(1.2, 0.2, -0.8, 1.2, 80, -80)", s.Run("click Hexagono"))
        End Using
    End Sub

    <Fact>
    Public Sub VideoPlaysPausesStopsAndRewindsAtTheEnd()
        Using s As New Sesion("ApSilverlight", "SilverlightVideo")
            s.Run("click btReproducir")
            ' Both screens are joined, so the paused state may appear in either of them.
            Assert.Contains("state=Paused position=1.00s", s.Run("wait 1") & s.Run("click btPausa"))
            Assert.Contains("state=Stopped position=0.00s", s.Run("click btParar"))
            s.Run("click btReproducir")
            ' Played past its end, the video returns to Stopped at zero instead of staying at the
            ' end.
            Assert.Contains("state=Stopped position=0.00s", s.Run("wait 3.1"))
        End Using
    End Sub

    ''' <summary>
    ''' Each static page is checked for one line of its screen tree. Gradient stops are listed as a
    ''' colour followed by an offset.
    ''' </summary>
    <Theory>
    <InlineData("SilverlightDegradados", "Rectangle fill=LinearGradientBrush(#FFFFFF00 0, #FFFF0000 0.5, #FF0000FF 1)")>
    <InlineData("SilverlightImage", "Image source=Imagenes/imagen.png")>
    <InlineData("SilverlightTextBlock", "TextBlock text=""Bloque de texto""")>
    Public Sub PagesShowTheirContent(control As String, contenido As String)
        Using s As New Sesion("ApSilverlight", control)
            Assert.Contains(contenido, s.Screen())
        End Using
    End Sub

End Class
