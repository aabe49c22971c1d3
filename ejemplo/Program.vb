Imports ApSilverlightTfnos.ServiceReference1
Imports ColeccionDeDatos

Module Program
    Sub Main()
        Dim datos As New ColDatos()
        ' Prints each contact as a zero-padded three-digit id, then its name and number.
        For Each tfno As Telefono In datos.ColTelefonos
            Console.WriteLine("{0:D3} {1} {2}", tfno.IdPersona, tfno.Nombre, tfno.NumTelefono)
        Next
        ' The contact at index 10 is wrapped as a completed reply, and Result returns that same
        ' contact.
        Dim respuesta As New ObtenerTfnoCompletedEventArgs(New Object() {datos.ColTelefonos(10)}, Nothing, False, Nothing)
        Console.WriteLine("Respuesta: {0} {1}", respuesta.Result, respuesta.Result.NumTelefono)
    End Sub
End Module
