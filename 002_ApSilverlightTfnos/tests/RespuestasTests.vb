Imports System.Collections.ObjectModel
Imports System.Reflection
Imports ApSilverlightTfnos.ServiceReference1
Imports ColeccionDeDatos
Imports Xunit

''' <summary>
''' Each reply's Result is built from an object array, an error, a cancelled flag and a user state,
''' in that order. Only the first array element is read back.
''' </summary>
Public Class RespuestasTests

    <Fact>
    Public Sub RepliesGiveTheirResult()
        Dim lista As New ObservableCollection(Of Detalles) From {New Detalles()}
        ' Assert.Same proves that Result returns the exact object placed first in the results
        ' array, not a copy. The single-contact reply behaves the same way.
        Assert.Same(lista, New ObtenerTfnosCompletedEventArgs(New Object() {lista}, Nothing, False, Nothing).Result)
        Dim tfno As New Telefono(1)
        Assert.Same(tfno, New ObtenerTfnoCompletedEventArgs(New Object() {tfno}, Nothing, False, Nothing).Result)
    End Sub

    <Fact>
    Public Sub RepliesThrowTheCallsErrorOrCancellation()
        Dim fallo As New InvalidOperationException("sin servicio")
        ' When an error is given, reading Result throws a TargetInvocationException that wraps
        ' that same exception.
        Dim ex = Assert.Throws(Of TargetInvocationException)(Function() New ObtenerTfnoCompletedEventArgs(Nothing, fallo, False, Nothing).Result)
        Assert.Same(fallo, ex.InnerException)
        ' With cancelled set and no error, reading Result throws InvalidOperationException
        ' instead.
        Assert.Throws(Of InvalidOperationException)(Function() New ObtenerTfnosCompletedEventArgs(Nothing, Nothing, True, Nothing).Result)
    End Sub

End Class
