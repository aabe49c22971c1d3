' Code-behind for a page whose auto-complete box suggests from a fixed list of Spanish province
' names. A popup is opened whenever that box gains focus and closed by a left click inside the
' popup. A separate predicate decides whether a person item matches, but it looks only at the
' phone prefix.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Documents
Imports System.Windows.Ink
Imports System.Windows.Input
Imports System.Windows.Media.Animation

Namespace ApSilverlight
Partial Public Class SilverlightAutoCompleteBox

    Dim listaPersonas As List(Of CPersona) = New List(Of CPersona)

    Public Sub New()

        Me.InitializeComponent()

        ' The array is set once in the constructor, after InitializeComponent has created
        ' acbProvincias, so the suggestions never change at run time.
        acbProvincias.ItemsSource = New String() {"Álava (Araba)", "Albacete", "Alicante", "Almería", "Asturias", "Ávila", "Badajoz", "Barcelona", "Burgos", "Cantabria", "Castellón", "Ciudad Real", "Cuenca", "Cáceres", "Cádiz", "Córdoba", "Gerona (Girona)", "Granada", "Guadalajara", "Guipúzcoa (Gipuzkoa)", "Huelva", "Huesca", "Islas Baleares (Illes Balears)", "Jaén", "La Coruña (A Coruña)", "La Rioja", "Las Palmas", "León", "Lugo", "Lérida (Lleida)", "Madrid", "Murcia", "Málaga", "Navarra", "Orense (Ourense)", "Palencia", "Pontevedra", "Salamanca", "Santa Cruz de Tenerife", "Segovia", "Sevilla", "Soria", "Tarragona", "Teruel", "Toledo", "Valencia", "Valladolid", "Vizcaya (Bizkaia)", "Zamora", "Zaragoza"}

    End Sub

    Function Filtro(ByVal texto As String, ByVal objeto As Object) As Boolean

        ' The typed text is ignored, so any input gives the same result; objeto must be a
        ' CPersona, because TryCast would otherwise yield Nothing and reading Telefono would
        ' throw.
        Return TryCast(objeto, CPersona).Telefono.StartsWith("686")

    End Function

    Private Sub acbProvincias_GotFocus(ByVal sender As Object, ByVal e As RoutedEventArgs)

        ' Opening happens on every focus, so the popup reappears even after a click has closed it.
        popUpProvincias.IsOpen = True

    End Sub

    Private Sub popUpProvincias_MouseLeftButtonDown(ByVal sender As Object, ByVal e As Input.MouseButtonEventArgs)

        popUpProvincias.IsOpen = False

    End Sub
End Class
End Namespace
