Option Strict On
Option Explicit On


Namespace RefServicioLogin
    
    ''' <summary>
    ''' Service contract in the asynchronous Begin/End pattern. Each Begin call takes a callback and
    ''' a state object and returns an IAsyncResult. That IAsyncResult must be passed to the matching
    ''' End call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface Login
        
        Function BeginAuthenticate(ByVal usuario As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Yields the Boolean that the authentication call returned.
        ''' </summary>
        Function EndAuthenticate(ByVal result As System.IAsyncResult) As Boolean
        
        Function BeginSignOut(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Sub EndSignOut(ByVal result As System.IAsyncResult)
    End Interface
End Namespace
