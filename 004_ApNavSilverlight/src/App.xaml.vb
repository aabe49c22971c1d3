Imports System.Windows
Imports System.Windows.Controls

Partial Public Class App
    Inherits Application

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub Application_Startup(ByVal o As Object, ByVal e As StartupEventArgs) Handles Me.Startup
        Me.RootVisual = New MainPage()
    End Sub

    ''' <summary>
    ''' The exception is marked handled only when no debugger is attached; with a debugger attached
    ''' it stays unhandled so the debugger can break on it.
    ''' </summary>
    Private Sub Application_UnhandledException(ByVal sender As Object, ByVal e As ApplicationUnhandledExceptionEventArgs) Handles Me.UnhandledException
        'Si la aplicación se está ejecutando fuera del depurador, se notifican los detalles de la excepción en una ventana de error.
        If Not System.Diagnostics.Debugger.IsAttached Then
            e.Handled = True
            ' The window shows the exception itself: its message and stack trace.
            Dim errorWindow As ChildWindow = New ErrorWindow(e.ExceptionObject)
            errorWindow.Show()
        End If
    End Sub
End Class
