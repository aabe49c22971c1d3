' Wraps a remote login service with two operations, Authenticate (user and password, returning a
' Boolean) and SignOut, plus asynchronous opening and closing of the connection. Each operation
' comes in two forms: a Begin/End pair that forwards to the channel, and an event-based XxxAsync
' method that hands three cached delegates to ClientBase.InvokeAsync. InvokeAsync calls the
' OnBegin delegate with the packed arguments. When the call finishes, it calls the OnEnd delegate
' to collect the results as an object array, then the OnCompleted delegate, which raises the
' matching event. The channel is the nested class returned by CreateChannel, which sends each call
' by operation name.
Option Strict On
Option Explicit On


Namespace RefServicioLogin
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class LoginClient
        Inherits System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login)
        Implements ApNavSilverlight.RefServicioLogin.Login
        
        ''' <summary>
        ''' The delegates for each operation are created the first time its XxxAsync method runs and
        ''' are then kept, so later calls reuse the same instances. A field still set to Nothing
        ''' only means that operation has not been started through its XxxAsync method yet.
        ''' </summary>
        Private onBeginAuthenticateDelegate As BeginOperationDelegate
        
        Private onEndAuthenticateDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' This is a SendOrPostCallback so that InvokeAsync can post the completion through the
        ''' synchronization context it captured when the call was started.
        ''' </summary>
        Private onAuthenticateCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSignOutDelegate As BeginOperationDelegate
        
        Private onEndSignOutDelegate As EndOperationDelegate
        
        Private onSignOutCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginOpenDelegate As BeginOperationDelegate
        
        Private onEndOpenDelegate As EndOperationDelegate
        
        Private onOpenCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginCloseDelegate As BeginOperationDelegate
        
        Private onEndCloseDelegate As EndOperationDelegate
        
        Private onCloseCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Uses the endpoint configuration for the Login contract. The other constructors pick a
        ''' named endpoint, replace its address, or supply a binding and address directly without
        ''' configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<summary>
        '''Obtiene o establece el valor System.Net.CookieContainer usado por el proveedor de servicios HTTP para almacenar
        '''las cookies HTTP en el contexto de un cliente del servicio.
        '''Se produce una System.InvalidOperationException si el enlace subyacente del
        '''cliente no tiene establecido HttpCookieContainerBindingElement, o si configura
        '''la propiedad con un valor nulo.
        '''</summary>
        Public Property CookieContainer() As System.Net.CookieContainer
            Get
                ' Looks up the cookie manager on the live inner channel, which exists only when
                ' the binding supplies one. Without it, the getter returns Nothing instead of
                ' throwing, unlike the setter below.
                Dim cookieManager As System.ServiceModel.Channels.IHttpCookieContainerManager = Me.InnerChannel.GetProperty(Of System.ServiceModel.Channels.IHttpCookieContainerManager)
                If (Not (cookieManager) Is Nothing) Then
                    Return cookieManager.CookieContainer
                Else
                    Return Nothing
                End If
            End Get
            Set
                Dim cookieManager As System.ServiceModel.Channels.IHttpCookieContainerManager = Me.InnerChannel.GetProperty(Of System.ServiceModel.Channels.IHttpCookieContainerManager)
                If (Not (cookieManager) Is Nothing) Then
                    cookieManager.CookieContainer = value
                Else
                    Throw New System.InvalidOperationException("No se puede establecer el objeto CookieContainer. Asegúrese de que el enlace contiene u"& _ 
                            "n objeto HttpCookieContainerBindingElement.")
                End If
            End Set
        End Property
        
        '''<remarks/>
        Public Event AuthenticateCompleted As System.EventHandler(Of ApNavSilverlight.RefServicioLogin.AuthenticateCompletedEventArgs)
        
        '''<remarks/>
        Public Event SignOutCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event OpenCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event CloseCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        ''' <summary>
        ''' This is the low-level half of the Authenticate pair, hidden from default IntelliSense by
        ''' the Advanced attribute. It starts the call on the channel and returns the IAsyncResult
        ''' that must later be handed to EndAuthenticate.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginAuthenticate(ByVal usuario As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ApNavSilverlight.RefServicioLogin.Login.BeginAuthenticate
            Return MyBase.Channel.BeginAuthenticate(usuario, password, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndAuthenticate(ByVal result As System.IAsyncResult) As Boolean Implements ApNavSilverlight.RefServicioLogin.Login.EndAuthenticate
            ' Waits for the call if it has not finished yet, rethrows any fault reported by the
            ' service, and otherwise returns the Boolean the service sent.
            Return MyBase.Channel.EndAuthenticate(result)
        End Function
        
        ''' <summary>
        ''' Has the BeginOperationDelegate shape. It unpacks the array built by AuthenticateAsync,
        ''' where index 0 is the user and index 1 the password, so both places must keep the same
        ''' order.
        ''' </summary>
        Private Function OnBeginAuthenticate(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim usuario As String = CType(inValues(0),String)
            Dim password As String = CType(inValues(1),String)
            ' The cast to the Login interface reaches the public BeginAuthenticate above through
            ' its interface implementation.
            Return CType(Me,ApNavSilverlight.RefServicioLogin.Login).BeginAuthenticate(usuario, password, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the Boolean in a one-element array, which InvokeAsync passes on as the Results of
        ''' the completion arguments. For example, a successful login yields {True}.
        ''' </summary>
        Private Function OnEndAuthenticate(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = CType(Me,ApNavSilverlight.RefServicioLogin.Login).EndAuthenticate(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs after the call has ended. If no handler is attached to AuthenticateCompleted, the
        ''' outcome, including any error, is dropped here without being raised.
        ''' </summary>
        Private Sub OnAuthenticateCompleted(ByVal state As Object)
            If (Not (Me.AuthenticateCompletedEvent) Is Nothing) Then
                ' The state object is the InvokeAsyncCompletedEventArgs built by InvokeAsync. Its
                ' Results, Error, Cancelled and UserState are passed into the typed event
                ' arguments.
                Dim e As System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs)
                RaiseEvent AuthenticateCompleted(Me, New ApNavSilverlight.RefServicioLogin.AuthenticateCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<summary>
        '''La operación ApNavSilverlight.RefServicioLogin.Login.Authenticate se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub AuthenticateAsync(ByVal usuario As String, ByVal password As String)
            ' Passes Nothing as the user state, so handlers cannot use state to tell overlapping
            ' calls apart.
            Me.AuthenticateAsync(usuario, password, Nothing)
        End Sub
        
        '''<summary>
        '''La operación ApNavSilverlight.RefServicioLogin.Login.Authenticate se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub AuthenticateAsync(ByVal usuario As String, ByVal password As String, ByVal userState As Object)
            If (Me.onBeginAuthenticateDelegate Is Nothing) Then
                Me.onBeginAuthenticateDelegate = AddressOf Me.OnBeginAuthenticate
            End If
            If (Me.onEndAuthenticateDelegate Is Nothing) Then
                Me.onEndAuthenticateDelegate = AddressOf Me.OnEndAuthenticate
            End If
            If (Me.onAuthenticateCompletedDelegate Is Nothing) Then
                Me.onAuthenticateCompletedDelegate = AddressOf Me.OnAuthenticateCompleted
            End If
            ' Starts the call without blocking. The result arrives only through the
            ' AuthenticateCompleted event, after OnEndAuthenticate and OnAuthenticateCompleted
            ' have run, and userState comes back in the event arguments.
            MyBase.InvokeAsync(Me.onBeginAuthenticateDelegate, New Object() {usuario, password}, Me.onEndAuthenticateDelegate, Me.onAuthenticateCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Begin half of the SignOut pair, forwarded directly to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSignOut(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ApNavSilverlight.RefServicioLogin.Login.BeginSignOut
            Return MyBase.Channel.BeginSignOut(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndSignOut(ByVal result As System.IAsyncResult) Implements ApNavSilverlight.RefServicioLogin.Login.EndSignOut
            MyBase.Channel.EndSignOut(result)
        End Sub
        
        ''' <summary>
        ''' SignOut takes no arguments, so inValues is never read, which is why SignOutAsync can
        ''' pass Nothing for it.
        ''' </summary>
        Private Function OnBeginSignOut(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return CType(Me,ApNavSilverlight.RefServicioLogin.Login).BeginSignOut(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns Nothing because SignOut has no result. Only the error, cancellation flag and
        ''' user state reach the completed event.
        ''' </summary>
        Private Function OnEndSignOut(ByVal result As System.IAsyncResult) As Object()
            CType(Me,ApNavSilverlight.RefServicioLogin.Login).EndSignOut(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' As with Authenticate, nothing is raised, and any error is dropped, when SignOutCompleted
        ''' has no handlers.
        ''' </summary>
        Private Sub OnSignOutCompleted(ByVal state As Object)
            If (Not (Me.SignOutCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs)
                RaiseEvent SignOutCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<summary>
        '''La operación ApNavSilverlight.RefServicioLogin.Login.SignOut se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub SignOutAsync()
            Me.SignOutAsync(Nothing)
        End Sub
        
        '''<summary>
        '''La operación ApNavSilverlight.RefServicioLogin.Login.SignOut se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub SignOutAsync(ByVal userState As Object)
            ' The delegates are built on the first call and reused afterwards, as with the other
            ' XxxAsync methods.
            If (Me.onBeginSignOutDelegate Is Nothing) Then
                Me.onBeginSignOutDelegate = AddressOf Me.OnBeginSignOut
            End If
            If (Me.onEndSignOutDelegate Is Nothing) Then
                Me.onEndSignOutDelegate = AddressOf Me.OnEndSignOut
            End If
            If (Me.onSignOutCompletedDelegate Is Nothing) Then
                Me.onSignOutCompletedDelegate = AddressOf Me.OnSignOutCompleted
            End If
            ' Nothing is passed as the argument array because OnBeginSignOut ignores it.
            MyBase.InvokeAsync(Me.onBeginSignOutDelegate, Nothing, Me.onEndSignOutDelegate, Me.onSignOutCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Casts to ICommunicationObject because ClientBase implements BeginOpen through that
        ''' interface. This lets opening run through the same InvokeAsync path as the service
        ''' operations.
        ''' </summary>
        Private Function OnBeginOpen(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return CType(Me,System.ServiceModel.ICommunicationObject).BeginOpen(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Open produces no values, so there is no result array. A failure to open surfaces as the
        ''' Error of the completed arguments.
        ''' </summary>
        Private Function OnEndOpen(ByVal result As System.IAsyncResult) As Object()
            CType(Me,System.ServiceModel.ICommunicationObject).EndOpen(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Raises OpenCompleted only when a handler is attached, passing on the error, cancellation
        ''' flag and user state.
        ''' </summary>
        Private Sub OnOpenCompleted(ByVal state As Object)
            If (Not (Me.OpenCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs)
                RaiseEvent OpenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<summary>
        '''La operación System.ServiceModel.ICommunicationObject.Open() se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub OpenAsync()
            ' Passes Nothing as the user state for the open operation.
            Me.OpenAsync(Nothing)
        End Sub
        
        '''<summary>
        '''La operación System.ServiceModel.ICommunicationObject.Open() se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub OpenAsync(ByVal userState As Object)
            If (Me.onBeginOpenDelegate Is Nothing) Then
                Me.onBeginOpenDelegate = AddressOf Me.OnBeginOpen
            End If
            If (Me.onEndOpenDelegate Is Nothing) Then
                Me.onEndOpenDelegate = AddressOf Me.OnEndOpen
            End If
            If (Me.onOpenCompletedDelegate Is Nothing) Then
                Me.onOpenCompletedDelegate = AddressOf Me.OnOpenCompleted
            End If
            ' Opens without blocking. The outcome is reported only through OpenCompleted.
            MyBase.InvokeAsync(Me.onBeginOpenDelegate, Nothing, Me.onEndOpenDelegate, Me.onOpenCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Reaches BeginClose through ICommunicationObject for the same reason as OnBeginOpen.
        ''' </summary>
        Private Function OnBeginClose(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return CType(Me,System.ServiceModel.ICommunicationObject).BeginClose(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Close yields no values. Any exception thrown by EndClose becomes the Error seen by
        ''' CloseCompleted handlers.
        ''' </summary>
        Private Function OnEndClose(ByVal result As System.IAsyncResult) As Object()
            CType(Me,System.ServiceModel.ICommunicationObject).EndClose(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' With no CloseCompleted handlers, the outcome of closing, including any error, is not
        ''' reported.
        ''' </summary>
        Private Sub OnCloseCompleted(ByVal state As Object)
            If (Not (Me.CloseCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).InvokeAsyncCompletedEventArgs)
                RaiseEvent CloseCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<summary>
        '''La operación System.ServiceModel.ICommunicationObject.Close() se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub CloseAsync()
            ' Passes Nothing as the user state for the close operation.
            Me.CloseAsync(Nothing)
        End Sub
        
        '''<summary>
        '''La operación System.ServiceModel.ICommunicationObject.Close() se completó de forma asincrónica
        '''</summary>
        Public Overloads Sub CloseAsync(ByVal userState As Object)
            If (Me.onBeginCloseDelegate Is Nothing) Then
                Me.onBeginCloseDelegate = AddressOf Me.OnBeginClose
            End If
            If (Me.onEndCloseDelegate Is Nothing) Then
                Me.onEndCloseDelegate = AddressOf Me.OnEndClose
            End If
            If (Me.onCloseCompletedDelegate Is Nothing) Then
                Me.onCloseCompletedDelegate = AddressOf Me.OnCloseCompleted
            End If
            ' Closes without blocking. Like the other operations, the delegates above are created
            ' once and reused on later calls.
            MyBase.InvokeAsync(Me.onBeginCloseDelegate, Nothing, Me.onEndCloseDelegate, Me.onCloseCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' ClientBase calls this to build the Channel used by every Begin and End method above.
        ''' Each call made on that channel is routed through the nested class.
        ''' </summary>
        Protected Overrides Function CreateChannel() As ApNavSilverlight.RefServicioLogin.Login
            Return New LoginClientChannel(Me)
        End Function
        
        ''' <summary>
        ''' Turns typed calls into BeginInvoke and EndInvoke calls keyed by operation name. The
        ''' strings "Authenticate" and "SignOut" must match the operation names of the service
        ''' contract, or the call cannot be matched.
        ''' </summary>
        Private Class LoginClientChannel
            Inherits System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login).ChannelBase(Of ApNavSilverlight.RefServicioLogin.Login)
            Implements ApNavSilverlight.RefServicioLogin.Login
            
            Public Sub New(ByVal client As System.ServiceModel.ClientBase(Of ApNavSilverlight.RefServicioLogin.Login))
                MyBase.New(client)
            End Sub
            
            ''' <summary>
            ''' The parameters go out in declaration order as an object array, and the returned
            ''' IAsyncResult is the one the caller must pass to EndAuthenticate.
            ''' </summary>
            Public Function BeginAuthenticate(ByVal usuario As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ApNavSilverlight.RefServicioLogin.Login.BeginAuthenticate
                ' Dim _args(1) declares an upper bound of 1, giving two slots, 0 and 1: the user,
                ' then the password.
                Dim _args(1) As Object
                _args(0) = usuario
                _args(1) = password
                Dim _result As System.IAsyncResult = MyBase.BeginInvoke("Authenticate", _args, callback, asyncState)
                Return _result
            End Function
            
            Public Function EndAuthenticate(ByVal result As System.IAsyncResult) As Boolean Implements ApNavSilverlight.RefServicioLogin.Login.EndAuthenticate
                ' _args(-1) is an empty array because Authenticate has no out or by-reference
                ' parameters for EndInvoke to fill. The return value comes back as an Object and
                ' is converted to Boolean.
                Dim _args(-1) As Object
                Dim _result As Boolean = CType(MyBase.EndInvoke("Authenticate", _args, result),Boolean)
                Return _result
            End Function
            
            Public Function BeginSignOut(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ApNavSilverlight.RefServicioLogin.Login.BeginSignOut
                ' SignOut sends no parameters, so an empty array is passed to BeginInvoke.
                Dim _args(-1) As Object
                Dim _result As System.IAsyncResult = MyBase.BeginInvoke("SignOut", _args, callback, asyncState)
                Return _result
            End Function
            
            Public Sub EndSignOut(ByVal result As System.IAsyncResult) Implements ApNavSilverlight.RefServicioLogin.Login.EndSignOut
                Dim _args(-1) As Object
                ' Called only to complete the call and surface any fault, since SignOut returns
                ' nothing.
                MyBase.EndInvoke("SignOut", _args, result)
            End Sub
        End Class
    End Class
End Namespace
