' Represents a single bindable phone entry. Each property setter stores its value and then raises
' PropertyChanged with that property's name, so bound views refresh. Both constructors assign
' through the setters, which means events fire during construction, before anyone can have
' subscribed. ToString returns the name, so a list shows Nombre.
Imports System
Imports System.ComponentModel
Imports Microsoft.VisualBasic

Public Class Telefono
    Implements INotifyPropertyChanged

#Region "Miembros"
    Private m_idPersona As Integer
    Private m_nombre As String
    Private m_direccion As String
    Private m_telefono As String
    Private m_observaciones As String
    Private m_foto As Byte()

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Propiedades"
    Public Property IdPersona() As Integer
        Get
            Return m_idPersona
        End Get
        Set(ByVal Value As Integer)
            m_idPersona = Value
            ' The event is raised even when the new value equals the old one. The name string must
            ' match the property name for bindings to update.
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("IdPersona"))
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return m_nombre
        End Get
        Set(ByVal Value As String)
            m_nombre = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("Nombre"))
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Return m_direccion
        End Get
        Set(ByVal Value As String)
            m_direccion = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("Direccion"))
        End Set
    End Property


    ''' <summary>
    ''' Notifications use the property name NumTelefono, not the field name.
    ''' </summary>
    Public Property NumTelefono() As String
        Get
            Return m_telefono
        End Get
        Set(ByVal Value As String)
            m_telefono = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("NumTelefono"))
        End Set
    End Property

    Public Property Observaciones() As String
        Get
            Return m_observaciones
        End Get
        Set(ByVal Value As String)
            m_observaciones = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("Observaciones"))
        End Set
    End Property

    Public Property Foto() As Byte()
        Get
            Return m_foto
        End Get
        Set(ByVal Value As Byte())
            ' Keeps the array reference as given, so later changes to its bytes raise no
            ' notification.
            m_foto = Value
            OnPropertyChanged(New System.ComponentModel.PropertyChangedEventArgs("Foto"))
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Public, so outside code can raise a notification for any name it passes.
    ''' </summary>
    Public Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(Me, e)
    End Sub

#Region "Overrides"
    Public Overrides Function ToString() As String
        Return Nombre
    End Function
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Fills placeholder text and an all-zero number when only the id is known.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        IdPersona = id
        Nombre = "¿Nombre?"
        Direccion = "¿Dirección?"
        NumTelefono = "000000000"
        Observaciones = "Ninguna"
        Foto = Nothing
    End Sub

    Public Sub New(ByVal id As Integer, ByVal nom As String, ByVal dir As String, ByVal tel As String, ByVal obs As String)
        IdPersona = id
        Nombre = nom
        Direccion = dir
        NumTelefono = tel
        Observaciones = obs
        Foto = Nothing
    End Sub
#End Region
End Class
