Imports System.ComponentModel
Imports ColeccionDeDatos
Imports Xunit

Public Class DirectorioTests

    <Fact>
    Public Sub ColDatosBuildsItsContactsAndAnnouncesANewList()
        ' ColDatos builds 29 contacts named from Persona 001. The number prefix is 636 at index 9,
        ' 646 from index 10, and 656 at the last entry, whose Observaciones carries the same
        ' three-digit suffix.
        Dim datos As New ColDatos()
        Assert.Equal(29, datos.ColTelefonos.Count)
        Assert.Equal("Persona 001", datos.ColTelefonos(0).Nombre)
        Assert.Equal("636333010", datos.ColTelefonos(9).NumTelefono)
        Assert.Equal("646333011", datos.ColTelefonos(10).NumTelefono)
        Assert.Equal("656333029", datos.ColTelefonos(28).NumTelefono)
        Assert.Equal("Observación029", datos.ColTelefonos(28).Observaciones)

        Dim anunciadas As New List(Of String)
        AddHandler datos.PropertyChanged, Sub(s, e) anunciadas.Add(e.PropertyName)
        ' Replacing the collection announces a change of ColTelefonos once.
        datos.ColTelefonos = New Telefonos()
        Assert.Equal({"ColTelefonos"}, anunciadas)
    End Sub

    <Fact>
    Public Sub TelefonoAnnouncesEachPropertyAndShowsItsName()
        ' A contact built from an id alone gets placeholder values. ToString returns Nombre.
        Dim tfno As New Telefono(7)
        Assert.Equal("¿Nombre?", tfno.ToString())
        Assert.Equal("000000000", tfno.NumTelefono)
        Assert.Equal("Ninguna", tfno.Observaciones)

        Dim anunciadas As New List(Of String)
        AddHandler tfno.PropertyChanged, Sub(s, e) anunciadas.Add(e.PropertyName)
        tfno.IdPersona = 8
        tfno.Nombre = "Ana"
        tfno.Direccion = "Calle 1"
        tfno.NumTelefono = "636333001"
        ' Observaciones already holds "Ninguna", yet setting it is still announced, so this setter
        ' raises the event without comparing values.
        tfno.Observaciones = "Ninguna"
        tfno.Foto = New Byte() {1}
        Assert.Equal({"IdPersona", "Nombre", "Direccion", "NumTelefono", "Observaciones", "Foto"}, anunciadas)
        Assert.Equal("Ana", tfno.ToString())
    End Sub

End Class
