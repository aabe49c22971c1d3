' Login dialog: either button sets DialogResult, which closes the ChildWindow. The caller then
' reads Usuario and Contraseña, which return the boxes' current contents rather than stored
' copies.
Imports System.Windows
Imports System.Windows.Controls

Namespace ApSilverlight
Public Partial Class Login
    Inherits ChildWindow

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
        Me.DialogResult = True
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
        Me.DialogResult = False
    End Sub

#Region "Propiedades"
    Public ReadOnly Property Usuario As String
        Get
            Return Me.txtUsuario.Text
        End Get
    End Property
    Public ReadOnly Property Contraseña As String
        Get
            Return Me.txtContraseña.Password
        End Get
    End Property
#End Region
End Class
End Namespace
