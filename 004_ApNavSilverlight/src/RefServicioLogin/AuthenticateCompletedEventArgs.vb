' Carries the outcome of the asynchronous Authenticate call to its completion handler, keeping the
' raw reply values beside the error, cancellation flag and user state held by the base class.
Option Strict On
Option Explicit On

Imports ApNavSilverlight.RefServicioLogin

Namespace RefServicioLogin
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class AuthenticateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' This throws when the call failed or was cancelled, so element zero is read only
                ' for successful replies.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
