' Two event-argument classes pass the outcome of asynchronous service calls to completion
' handlers. Each keeps the results array it is given and exposes element 0, cast to the call's
' return type, through Result. The error, cancellation flag and user state go to the
' AsyncCompletedEventArgs base, which Result checks before reading.
Option Strict On
Option Explicit On


Namespace ApSilverlightTfnos.ServiceReference1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ObtenerTfnosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only element 0 is read, so after a successful call the array must hold at least one
        ''' element or Result throws.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Collections.ObjectModel.ObservableCollection(Of Detalles)
            Get
                ' This throws if the call failed or was cancelled; handlers should check Error or
                ' Cancelled first to avoid it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Collections.ObjectModel.ObservableCollection(Of Detalles))
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ObtenerTfnoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Telefono
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, while an element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Telefono)
            End Get
        End Property
    End Class
    
End Namespace
