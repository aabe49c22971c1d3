' Holds a person's birth date, name, surname and phone as strings, and checks name, surname and
' phone against their data annotation attributes whenever they are set through a property. The
' constructor writes straight to the fields, so values passed there are never validated. The
' setters call Validator.ValidateProperty, which throws a ValidationException before the field
' changes when a rule fails. Fecha_nacimiento has no rules.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Validator

Namespace ApSilverlight
Public Class CPersona
    Private m_fecha_nacimiento As String
    Private m_nombre As String
    Private m_apellidos As String
    Private m_telefono As String

    ''' <summary>
    ''' Every argument defaults to Nothing, so New CPersona() yields an object whose ToString
    ''' returns a single space.
    ''' </summary>
    Public Sub New(Optional ByVal f As String = Nothing, Optional ByVal n As String = Nothing, Optional ByVal a As String = Nothing, Optional ByVal t As String = Nothing)
        Me.m_fecha_nacimiento = f
        Me.m_nombre = n
        Me.m_apellidos = a
        Me.m_telefono = t
    End Sub

    Public Property Fecha_nacimiento As String
        Get
            Return Me.m_fecha_nacimiento
        End Get
        Set(ByVal value As String)
            Me.m_fecha_nacimiento = value
        End Set
    End Property


    'Solo puede contener letras a-z,A-Z y espacios  y su longitud tiene que estar entre 1 y 32 caracteres
    <RegularExpression("[a-zA-Zá-úÁ-ÚñÑüÜ\s]{1,32}", ErrorMessage:="No se permiten ni números ni caracteres especiales")>
    <[Required](ErrorMessage:="Se requiere el nombre")>
    <Display(Name:="Apellidos y nombre:", Description:="Introduzca primero los apellidos y después el nombre.")>
    Public Property Nombre As String
        Get
            Return Me.m_nombre
        End Get
        Set(ByVal value As String)
            ' The context's MemberName selects Nombre's attributes. RegularExpressionAttribute
            ' needs the whole value to match, so "Ana María" passes, while "Ana2" or a 33-letter
            ' name throws and the field keeps its old value.
            Validator.ValidateProperty(value, New ValidationContext(Me, Nothing, Nothing) With {.MemberName = "Nombre"})
            Me.m_nombre = value
        End Set
    End Property

    'Solo puede contener letras a-z,A-Z y espacios  y su longitud tiene que estar entre 1 y 32 caracteres
    <[Required](ErrorMessage:="Se requieren los apellidos")>
    <RegularExpression("[a-zA-Zá-úÁ-ÚñÑüÜ\s]{1,32}", ErrorMessage:="No se permiten ni números ni caracteres especiales")>
    Public Property Apellidos As String
        Get
            Return Me.m_apellidos
        End Get
        Set(ByVal value As String)
            Validator.ValidateProperty(value, New ValidationContext(Me, Nothing, Nothing) With {.MemberName = "Apellidos"})
            Me.m_apellidos = value
        End Set
    End Property

    'Solamente puede contenter dígitos y cualquier número de espacios y su longitud tiene que estar entre 9 y 12 caracteres
    <RegularExpression("[+0-9\s]{9,12}", ErrorMessage:="Debe haber entre 9 y 12 caracteres: dígitos, signo + y espacios")>
    <Display(Name:="Número de teléfono:", Description:="Un valor compuesto por dígitos, signo + y espacios")>
    Public Property Telefono As String
        Get
            Return Me.m_telefono
        End Get
        Set(ByVal value As String)
            ' Telefono has no Required attribute and RegularExpressionAttribute accepts Nothing or
            ' an empty string, so clearing the phone passes; "+34 600 123" (11 characters) passes,
            ' "600-123-456" fails on the hyphens.
            Validator.ValidateProperty(value, New ValidationContext(Me, Nothing, Nothing) With {.MemberName = "Telefono"})
            Me.m_telefono = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return Me.Nombre + " " + Me.Apellidos
    End Function
End Class
End Namespace
