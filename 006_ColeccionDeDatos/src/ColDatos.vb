' Builds a fixed sample list of 29 phone entries when an instance is created and exposes it
' through a property that raises PropertyChanged when the list is replaced. The constructor calls
' ObtenerTelefonos, which fills the field directly. Adding or removing entries raises no
' notification here, because Telefonos is a plain List.
Imports System
Imports System.ComponentModel
Imports Microsoft.VisualBasic

Public Class ColDatos
    Implements INotifyPropertyChanged

#Region "Miembros"

    Private m_colTelefonos As Telefonos

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Propiedades publicas"
    ''' <summary>
    ''' La colección de telefonos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ColTelefonos() As Telefonos
        Get
            Return m_colTelefonos
        End Get
        Set(ByVal Value As Telefonos)
            m_colTelefonos = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("ColTelefonos"))
        End Set
    End Property
#End Region

#Region "Constructores"
    Public Sub New()
        ' Writes the field directly rather than using the setter, so no PropertyChanged is raised
        ' during construction.
        ObtenerTelefonos()
    End Sub
#End Region

#Region "Metodos publicos"
    Public Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(Me, e)
    End Sub
#End Region

#Region "Metodos privados"
    ''' <summary>
    ''' Añade una coleccion de telefonos a la coleccion General.
    ''' </summary>
    ''' <returns>Los telefonos.</returns>
    ''' <remarks></remarks>
    Private Function ObtenerTelefonos() As Telefonos
        m_colTelefonos = New Telefonos
        Dim Prefijo As Integer = 636
        For Counter As Integer = 1 To 29
            Dim Nom As String = "Persona " & String.Format("{0:D3}", Counter)
            Dim Dir As String = "Dirección " & String.Format("{0:D3}", Counter)
            Dim Tel As String = Prefijo & "333" & String.Format("{0:D3}", Counter)
            Dim Obs As String = "Observación" & String.Format("{0:D3}", Counter)
            ' The prefix increases only after this entry's number is built. Counters 1–10 get 636,
            ' 11–20 get 646, and 21–29 get 656. For example, counter 10 gives 636333010 and
            ' counter 11 gives 646333011.
            If Counter Mod 10 = 0 Then
                Prefijo = Prefijo + 10
            End If
            m_colTelefonos.Add(New Telefono(Counter, Nom, Dir, Tel, Obs))
        Next

        Return m_colTelefonos
    End Function
#End Region
End Class
