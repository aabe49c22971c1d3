Imports System
Imports System.Windows
Imports System.Windows.Controls

Partial Public Class ErrorWindow
    Inherits ChildWindow
#Region "Constructors"
    ''' <summary>
    ''' The text is the message, a blank line, then the stack trace. With Nothing the box stays
    ''' empty.
    ''' </summary>
    Public Sub New(e As Exception)
        InitializeComponent()

        If e IsNot Nothing Then
            ' For error handling, you can break here to check your error information.
            ErrorTextBox.Text = e.Message + Environment.NewLine + Environment.NewLine + e.StackTrace
        End If
    End Sub

    Public Sub New(uri As Uri)
        InitializeComponent()

        If uri IsNot Nothing Then
            ' For error handling, you can break here to check the Uri.
            ErrorTextBox.Text = "Página no encontrada: """ & uri.ToString() & """"
        End If
    End Sub

    ''' <summary>
    ''' No Nothing check here. In VB string concatenation, a Nothing message or details counts
    ''' as empty text.
    ''' </summary>
    Public Sub New(message As String, details As String)
        InitializeComponent()
        ErrorTextBox.Text = message + Environment.NewLine + Environment.NewLine + details
    End Sub

#End Region

    Private Sub OKButton_Click(sender As Object, e As RoutedEventArgs)
        ' Setting DialogResult closes the child window.
        Me.DialogResult = True
    End Sub
End Class
