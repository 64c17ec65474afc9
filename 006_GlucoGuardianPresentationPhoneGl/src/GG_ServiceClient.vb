
''' <summary>
''' Client proxy for the IGG_Service contract: phone code can call each remote operation through a
''' Begin/End pair or through an XAsync method that reports back with an XCompleted event. An XAsync
''' call gives ClientBase.InvokeAsync an argument array and three cached delegates. The begin
''' delegate unpacks the array and calls the public BeginX, which goes through MyBase.Channel to the
''' nested GG_ServiceClientChannel, where the arguments are packed again and sent under the
''' operation's name. When the call finishes, the end delegate calls EndX and wraps its return value
''' in a one-element array, and the completed delegate converts the framework's
''' InvokeAsyncCompletedEventArgs into typed event args and raises the event. Beyond what ClientBase
''' holds, the only state kept is the delegate fields, filled on first use; OpenAsync and CloseAsync
''' use the same three-delegate pattern for the channel's lifetime.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GG_ServiceClient
    Inherits System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service)
    Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service
    
    ''' <summary>
    ''' Begin delegate for ExecuteSQL, given to InvokeAsync to start the call. It stays Nothing
    ''' until the first ExecuteSQLAsync call assigns it, and every later call reuses that instance.
    ''' Each operation below has the same triple of begin, end and completed fields, so a new
    ''' operation needs all three fields before its XAsync method can work.
    ''' </summary>
    Private onBeginExecuteSQLDelegate As BeginOperationDelegate
    
    ''' <summary>
    ''' End delegate for ExecuteSQL. InvokeAsync calls it once the begin call completes, so it runs
    ''' on whatever thread finished the network call, not on the caller's thread.
    ''' </summary>
    Private onEndExecuteSQLDelegate As EndOperationDelegate
    
    ''' <summary>
    ''' Completed callback for ExecuteSQL. Its type is SendOrPostCallback because InvokeAsync posts
    ''' it to the synchronization context captured when the call started, not calling it directly.
    ''' This is what lets ExecuteSQLCompleted handlers touch UI objects when the call was started
    ''' from the UI thread.
    ''' </summary>
    Private onExecuteSQLCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetSQLDelegate As BeginOperationDelegate
    
    Private onEndGetSQLDelegate As EndOperationDelegate
    
    Private onGetSQLCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetAnalyzersDelegate As BeginOperationDelegate
    
    Private onEndGetAnalyzersDelegate As EndOperationDelegate
    
    Private onGetAnalyzersCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetConfigurationsDelegate As BeginOperationDelegate
    
    Private onEndGetConfigurationsDelegate As EndOperationDelegate
    
    Private onGetConfigurationsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetDestinationsDelegate As BeginOperationDelegate
    
    Private onEndGetDestinationsDelegate As EndOperationDelegate
    
    Private onGetDestinationsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetLogsDelegate As BeginOperationDelegate
    
    Private onEndGetLogsDelegate As EndOperationDelegate
    
    Private onGetLogsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetMessagesDelegate As BeginOperationDelegate
    
    Private onEndGetMessagesDelegate As EndOperationDelegate
    
    Private onGetMessagesCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetPatientsDelegate As BeginOperationDelegate
    
    Private onEndGetPatientsDelegate As EndOperationDelegate
    
    Private onGetPatientsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetResultsDelegate As BeginOperationDelegate
    
    Private onEndGetResultsDelegate As EndOperationDelegate
    
    Private onGetResultsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetSectionsDelegate As BeginOperationDelegate
    
    Private onEndGetSectionsDelegate As EndOperationDelegate
    
    Private onGetSectionsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetServicesDelegate As BeginOperationDelegate
    
    Private onEndGetServicesDelegate As EndOperationDelegate
    
    Private onGetServicesCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetTestsDelegate As BeginOperationDelegate
    
    Private onEndGetTestsDelegate As EndOperationDelegate
    
    Private onGetTestsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetUnitsDelegate As BeginOperationDelegate
    
    Private onEndGetUnitsDelegate As EndOperationDelegate
    
    Private onGetUnitsCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetUsersDelegate As BeginOperationDelegate
    
    Private onEndGetUsersDelegate As EndOperationDelegate
    
    Private onGetUsersCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginInsertUserLogoDelegate As BeginOperationDelegate
    
    Private onEndInsertUserLogoDelegate As EndOperationDelegate
    
    Private onInsertUserLogoCompletedDelegate As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The Open and Close triples have the same shape as the operation triples, but their end
    ''' delegates return no values, so their completed events carry no result.
    ''' </summary>
    Private onBeginOpenDelegate As BeginOperationDelegate
    
    Private onEndOpenDelegate As EndOperationDelegate
    
    Private onOpenCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginCloseDelegate As BeginOperationDelegate
    
    Private onEndCloseDelegate As EndOperationDelegate
    
    Private onCloseCompletedDelegate As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Uses the client configuration's endpoint for the IGG_Service contract. The channel is not
    ''' created or opened here; that happens on first use, or through OpenAsync.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' endpointConfigurationName selects an endpoint by name from the client configuration, which
    ''' matters when more than one endpoint is declared for this contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' The string remoteAddress replaces the address in the named endpoint, while binding and
    ''' behaviors still come from configuration. This lets one configured endpoint point at
    ''' different servers.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Same as the string overload, but takes a ready EndpointAddress, which can carry identity or
    ''' headers in addition to the URI.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Builds the client with no configuration at all. If the CookieContainer property is to work,
    ''' the binding passed here must include an HttpCookieContainerBindingElement, or its setter
    ''' throws.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Exposes the HTTP cookie store of the underlying channel, so cookies such as a session cookie
    ''' set by one reply are sent again on later calls made through this client. It works only when
    ''' the channel stack exposes IHttpCookieContainerManager.
    ''' </summary>
    Public Property CookieContainer() As System.Net.CookieContainer
        Get
            ' GetProperty asks the inner channel stack for the manager and returns Nothing when no
            ' binding element supplies one. The same lookup is repeated in the setter.
            Dim cookieContainerManager As System.ServiceModel.Channels.IHttpCookieContainerManager = Me.InnerChannel.GetProperty(Of System.ServiceModel.Channels.IHttpCookieContainerManager)()
            If (Not (cookieContainerManager) Is Nothing) Then
                Return cookieContainerManager.CookieContainer
            Else
                ' The getter does not throw when cookies are unsupported. A Nothing result can
                ' therefore come from a binding without cookie support as well as from the manager
                ' itself, and callers should not treat it as proof that no cookies exist.
                Return Nothing
            End If
        End Get
        Set
            Dim cookieContainerManager As System.ServiceModel.Channels.IHttpCookieContainerManager = Me.InnerChannel.GetProperty(Of System.ServiceModel.Channels.IHttpCookieContainerManager)()
            If (Not (cookieContainerManager) Is Nothing) Then
                ' Assigning replaces the manager's container, so every later request on this
                ' channel reads and writes cookies in the caller's CookieContainer instance.
                cookieContainerManager.CookieContainer = value
            Else
                ' The setter fails loudly instead of ignoring the value, because a silently
                ' dropped container would leave later calls without the cookies the caller
                ' expects.
                Throw New System.InvalidOperationException("Unable to set the CookieContainer. Please make sure the binding contains an HttpCookieContainerBindingElement.")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Raised after ExecuteSQLAsync finishes, on the synchronization context captured at the call.
    ''' The args carry the framework's Error, Cancelled and UserState; on failure no results array
    ''' is supplied, so handlers should check Error before reading the result.
    ''' </summary>
    Public Event ExecuteSQLCompleted As System.EventHandler(Of ExecuteSQLCompletedEventArgs)
    
    ''' <summary>
    ''' Raised for GetSQLAsync. Several outstanding GetSQLAsync calls all raise this one event, so a
    ''' handler tells them apart only by the userState passed to each call.
    ''' </summary>
    Public Event GetSQLCompleted As System.EventHandler(Of GetSQLCompletedEventArgs)
    
    Public Event GetAnalyzersCompleted As System.EventHandler(Of GetAnalyzersCompletedEventArgs)
    
    Public Event GetConfigurationsCompleted As System.EventHandler(Of GetConfigurationsCompletedEventArgs)
    
    Public Event GetDestinationsCompleted As System.EventHandler(Of GetDestinationsCompletedEventArgs)
    
    Public Event GetLogsCompleted As System.EventHandler(Of GetLogsCompletedEventArgs)
    
    Public Event GetMessagesCompleted As System.EventHandler(Of GetMessagesCompletedEventArgs)
    
    ''' <summary>
    ''' GetPatientsAsync and the other list operations raise their own events. Each event args type
    ''' receives the one-element results array built by the matching OnEnd method.
    ''' </summary>
    Public Event GetPatientsCompleted As System.EventHandler(Of GetPatientsCompletedEventArgs)
    
    Public Event GetResultsCompleted As System.EventHandler(Of GetResultsCompletedEventArgs)
    
    Public Event GetSectionsCompleted As System.EventHandler(Of GetSectionsCompletedEventArgs)
    
    Public Event GetServicesCompleted As System.EventHandler(Of GetServicesCompletedEventArgs)
    
    Public Event GetTestsCompleted As System.EventHandler(Of GetTestsCompletedEventArgs)
    
    Public Event GetUnitsCompleted As System.EventHandler(Of GetUnitsCompletedEventArgs)
    
    Public Event GetUsersCompleted As System.EventHandler(Of GetUsersCompletedEventArgs)
    
    ''' <summary>
    ''' Raised after InsertUserLogoAsync. Its args receive the Integer returned by
    ''' EndInsertUserLogo, boxed inside the results array.
    ''' </summary>
    Public Event InsertUserLogoCompleted As System.EventHandler(Of InsertUserLogoCompletedEventArgs)
    
    ''' <summary>
    ''' Open and Close report only success, error or cancellation, so they use the plain
    ''' AsyncCompletedEventArgs with no result field.
    ''' </summary>
    Public Event OpenCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Event CloseCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Raw asynchronous entry point, hidden from default IntelliSense by the EditorBrowsable
    ''' attribute. Callers using it directly must keep the returned IAsyncResult and pass it to
    ''' EndExecuteSQL to get the Integer; no ExecuteSQLCompleted event is raised on this path.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginExecuteSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginExecuteSQL
        ' MyBase.Channel is the object made by CreateChannel below, so this forwards into
        ' GG_ServiceClientChannel.BeginExecuteSQL, where the string is packed and sent.
        Return MyBase.Channel.BeginExecuteSQL(strInstruction, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndExecuteSQL(ByVal result As System.IAsyncResult) As Integer Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndExecuteSQL
        ' Completes the call and returns the service's Integer. A failure during the exchange
        ' surfaces here as an exception, which InvokeAsync catches on the event path and turns
        ' into e.Error.
        Return MyBase.Channel.EndExecuteSQL(result)
    End Function
    
    ''' <summary>
    ''' Matches the BeginOperationDelegate signature so that InvokeAsync can call it. inValues is
    ''' the array built in ExecuteSQLAsync, so index 0 must be the instruction string.
    ''' </summary>
    Private Function OnBeginExecuteSQL(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strInstruction As String = CType(inValues(0),String)
        ' The cast to IGG_Service calls the Implements-mapped BeginExecuteSQL above. The event
        ' path and the raw Begin/End path therefore share one route to the channel.
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginExecuteSQL(strInstruction, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Matches EndOperationDelegate. The Integer is boxed into a one-element array, and that array
    ''' becomes e.Results for the completed callback.
    ''' </summary>
    Private Function OnEndExecuteSQL(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As Integer = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndExecuteSQL(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Runs through the posted SendOrPostCallback. state is the InvokeAsyncCompletedEventArgs that
    ''' ClientBase built from the end delegate's array, or from the exception it caught.
    ''' </summary>
    Private Sub OnExecuteSQLCompleted(ByVal state As Object)
        ' ExecuteSQLCompletedEvent is the hidden backing field of the ExecuteSQLCompleted event.
        ' When no handler is attached, the result and any error are dropped without notice.
        If (Not (Me.ExecuteSQLCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            ' Copies Results, Error, Cancelled and UserState unchanged into the typed args, so the
            ' state object given to ExecuteSQLAsync comes back as UserState.
            RaiseEvent ExecuteSQLCompleted(Me, New ExecuteSQLCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. Use the other overload when
    ''' overlapping calls must be told apart in the handler.
    ''' </summary>
    Public Overloads Sub ExecuteSQLAsync(ByVal strInstruction As String)
        Me.ExecuteSQLAsync(strInstruction, Nothing)
    End Sub
    
    ''' <summary>
    ''' Delegates are created on first use and cached in fields, so repeated calls allocate no new
    ''' delegates. Example: the first ExecuteSQLAsync("x") fills all three fields; a second call
    ''' finds them set and goes straight to InvokeAsync.
    ''' </summary>
    Public Overloads Sub ExecuteSQLAsync(ByVal strInstruction As String, ByVal userState As Object)
        If (Me.onBeginExecuteSQLDelegate Is Nothing) Then
            Me.onBeginExecuteSQLDelegate = AddressOf Me.OnBeginExecuteSQL
        End If
        If (Me.onEndExecuteSQLDelegate Is Nothing) Then
            Me.onEndExecuteSQLDelegate = AddressOf Me.OnEndExecuteSQL
        End If
        If (Me.onExecuteSQLCompletedDelegate Is Nothing) Then
            Me.onExecuteSQLCompletedDelegate = AddressOf Me.OnExecuteSQLCompleted
        End If
        ' InvokeAsync starts OnBeginExecuteSQL with the one-element array {strInstruction} and
        ' returns at once. The end and completed delegates run later, when the reply arrives.
        MyBase.InvokeAsync(Me.onBeginExecuteSQLDelegate, New Object() {strInstruction}, Me.onEndExecuteSQLDelegate, Me.onExecuteSQLCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin half of GetSQL. It has the same single string parameter as ExecuteSQL but, on
    ''' completion, yields a String instead of an Integer.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetSQL
        Return MyBase.Channel.BeginGetSQL(strInstruction, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetSQL(ByVal result As System.IAsyncResult) As String Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetSQL
        ' The String comes from the channel's EndGetSQL cast. A Nothing reply passes through
        ' unchanged.
        Return MyBase.Channel.EndGetSQL(result)
    End Function
    
    ''' <summary>
    ''' Reads inValues(0) as the instruction, which matches the one-element array GetSQLAsync
    ''' builds. Adding a parameter needs matching changes in that array, this unpacking and the
    ''' channel's _args.
    ''' </summary>
    Private Function OnBeginGetSQL(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strInstruction As String = CType(inValues(0),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetSQL(strInstruction, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the String so that e.Results holds exactly one element. Example: a reply "abc" becomes
    ''' {"abc"}.
    ''' </summary>
    Private Function OnEndGetSQL(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As String = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetSQL(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Runs on the captured context. The cast to InvokeAsyncCompletedEventArgs holds because
    ''' ClientBase is the only caller of this callback.
    ''' </summary>
    Private Sub OnGetSQLCompleted(ByVal state As Object)
        If (Not (Me.GetSQLCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetSQLCompleted(Me, New GetSQLCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetSQLAsync(ByVal strInstruction As String)
        Me.GetSQLAsync(strInstruction, Nothing)
    End Sub
    
    ''' <summary>
    ''' The same lazy caching as ExecuteSQLAsync, but with GetSQL's own three fields, so the two
    ''' operations never share or overwrite each other's delegates.
    ''' </summary>
    Public Overloads Sub GetSQLAsync(ByVal strInstruction As String, ByVal userState As Object)
        If (Me.onBeginGetSQLDelegate Is Nothing) Then
            Me.onBeginGetSQLDelegate = AddressOf Me.OnBeginGetSQL
        End If
        If (Me.onEndGetSQLDelegate Is Nothing) Then
            Me.onEndGetSQLDelegate = AddressOf Me.OnEndGetSQL
        End If
        If (Me.onGetSQLCompletedDelegate Is Nothing) Then
            Me.onGetSQLCompletedDelegate = AddressOf Me.OnGetSQLCompleted
        End If
        ' Sends {strInstruction} as the argument array. The userState given here reappears as
        ' GetSQLCompletedEventArgs.UserState.
        MyBase.InvokeAsync(Me.onBeginGetSQLDelegate, New Object() {strInstruction}, Me.onEndGetSQLDelegate, Me.onGetSQLCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetAnalyzers, which takes two strings, strCondition and strOrder, passed to
    ''' the service unchanged and in that order.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetAnalyzers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetAnalyzers
        Return MyBase.Channel.BeginGetAnalyzers(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetAnalyzers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_analyzers) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetAnalyzers
        ' Returns the List(Of GG_analyzers) cast by the channel; this proxy does no filtering or
        ' sorting of its own.
        Return MyBase.Channel.EndGetAnalyzers(result)
    End Function
    
    ''' <summary>
    ''' Unpacks by position: inValues(0) is strCondition and inValues(1) is strOrder. Example:
    ''' GetAnalyzersAsync("a", "b") builds {"a", "b"}, so strCondition = "a" and strOrder = "b".
    ''' Swapping the indices here would silently swap the two arguments on the wire.
    ''' </summary>
    Private Function OnBeginGetAnalyzers(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetAnalyzers(strCondition, strOrder, callback, asyncState)
    End Function
    
    Private Function OnEndGetAnalyzers(ByVal result As System.IAsyncResult) As Object()
        ' The whole list is stored as the single element of the results array. Example: a reply
        ' with 3 analyzers gives an array of length 1 whose element is a list of Count 3.
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_analyzers) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetAnalyzers(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Converts the framework args into GetAnalyzersCompletedEventArgs only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnGetAnalyzersCompleted(ByVal state As Object)
        If (Not (Me.GetAnalyzersCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetAnalyzersCompleted(Me, New GetAnalyzersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Overload that passes Nothing as userState, keeping the two strings in the same order.
    ''' </summary>
    Public Overloads Sub GetAnalyzersAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetAnalyzersAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' The array order {strCondition, strOrder} built at the end of this method is the contract
    ''' that OnBeginGetAnalyzers relies on when it reads indices 0 and 1.
    ''' </summary>
    Public Overloads Sub GetAnalyzersAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetAnalyzersDelegate Is Nothing) Then
            Me.onBeginGetAnalyzersDelegate = AddressOf Me.OnBeginGetAnalyzers
        End If
        If (Me.onEndGetAnalyzersDelegate Is Nothing) Then
            Me.onEndGetAnalyzersDelegate = AddressOf Me.OnEndGetAnalyzers
        End If
        If (Me.onGetAnalyzersCompletedDelegate Is Nothing) Then
            Me.onGetAnalyzersCompletedDelegate = AddressOf Me.OnGetAnalyzersCompleted
        End If
        ' Starts the call. This method returns before any reply, so results are available only in
        ' GetAnalyzersCompleted handlers.
        MyBase.InvokeAsync(Me.onBeginGetAnalyzersDelegate, New Object() {strCondition, strOrder}, Me.onEndGetAnalyzersDelegate, Me.onGetAnalyzersCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetConfigurations, with the same two-string shape as GetAnalyzers.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetConfigurations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetConfigurations
        Return MyBase.Channel.BeginGetConfigurations(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetConfigurations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_configuration) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetConfigurations
        ' The result list type is GG_configuration, singular, unlike the plural names of the other
        ' list types. Code that handles the results must use this exact name.
        Return MyBase.Channel.EndGetConfigurations(result)
    End Function
    
    ''' <summary>
    ''' Same positional unpacking: index 0 is the condition and index 1 the order, matching the
    ''' array built by GetConfigurationsAsync.
    ''' </summary>
    Private Function OnBeginGetConfigurations(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetConfigurations(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the configuration list as a one-element results array.
    ''' </summary>
    Private Function OnEndGetConfigurations(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_configuration) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetConfigurations(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' When the call failed, e.Results is Nothing and e.Error is set; both are passed on, and this
    ''' method does not inspect them.
    ''' </summary>
    Private Sub OnGetConfigurationsCompleted(ByVal state As Object)
        If (Not (Me.GetConfigurationsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetConfigurationsCompleted(Me, New GetConfigurationsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetConfigurationsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetConfigurationsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Fills the GetConfigurations delegate fields on first use, then hands the two-string array to
    ''' InvokeAsync.
    ''' </summary>
    Public Overloads Sub GetConfigurationsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetConfigurationsDelegate Is Nothing) Then
            Me.onBeginGetConfigurationsDelegate = AddressOf Me.OnBeginGetConfigurations
        End If
        If (Me.onEndGetConfigurationsDelegate Is Nothing) Then
            Me.onEndGetConfigurationsDelegate = AddressOf Me.OnEndGetConfigurations
        End If
        If (Me.onGetConfigurationsCompletedDelegate Is Nothing) Then
            Me.onGetConfigurationsCompletedDelegate = AddressOf Me.OnGetConfigurationsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetConfigurationsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetConfigurationsDelegate, Me.onGetConfigurationsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetDestinations. A caller on this path gets no GetDestinationsCompleted event.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetDestinations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetDestinations
        Return MyBase.Channel.BeginGetDestinations(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetDestinations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_destinations) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetDestinations
        ' Returns List(Of GG_destinations) from the channel cast.
        Return MyBase.Channel.EndGetDestinations(result)
    End Function
    
    ''' <summary>
    ''' Unpacks condition and order. The order of reads must match the array in GetDestinationsAsync
    ''' and the _args order in the channel's BeginGetDestinations.
    ''' </summary>
    Private Function OnBeginGetDestinations(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetDestinations(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The destinations list becomes the single element of the results array.
    ''' </summary>
    Private Function OnEndGetDestinations(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_destinations) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetDestinations(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetDestinationsCompleted through the captured context; with no handler attached, the
    ''' reply is discarded.
    ''' </summary>
    Private Sub OnGetDestinationsCompleted(ByVal state As Object)
        If (Not (Me.GetDestinationsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetDestinationsCompleted(Me, New GetDestinationsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetDestinationsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetDestinationsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the three GetDestinations delegates on first use; after that each call only builds a
    ''' new two-element argument array.
    ''' </summary>
    Public Overloads Sub GetDestinationsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetDestinationsDelegate Is Nothing) Then
            Me.onBeginGetDestinationsDelegate = AddressOf Me.OnBeginGetDestinations
        End If
        If (Me.onEndGetDestinationsDelegate Is Nothing) Then
            Me.onEndGetDestinationsDelegate = AddressOf Me.OnEndGetDestinations
        End If
        If (Me.onGetDestinationsCompletedDelegate Is Nothing) Then
            Me.onGetDestinationsCompletedDelegate = AddressOf Me.OnGetDestinationsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetDestinationsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetDestinationsDelegate, Me.onGetDestinationsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetLogs with condition and order strings.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetLogs(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetLogs
        Return MyBase.Channel.BeginGetLogs(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetLogs(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_logs) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetLogs
        ' Returns List(Of GG_logs) cast from the channel's EndInvoke result.
        Return MyBase.Channel.EndGetLogs(result)
    End Function
    
    ''' <summary>
    ''' inValues always has two elements here, because both GetLogsAsync overloads build
    ''' {strCondition, strOrder} through the three-parameter overload.
    ''' </summary>
    Private Function OnBeginGetLogs(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetLogs(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Boxes the logs list into a one-element array for e.Results.
    ''' </summary>
    Private Function OnEndGetLogs(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_logs) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetLogs(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Casts state back to the framework args and forwards every field unchanged, so cancellation
    ''' reported by the framework reaches handlers as Cancelled.
    ''' </summary>
    Private Sub OnGetLogsCompleted(ByVal state As Object)
        If (Not (Me.GetLogsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetLogsCompleted(Me, New GetLogsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetLogsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetLogsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' First use creates the GetLogs delegates; later uses reuse them.
    ''' </summary>
    Public Overloads Sub GetLogsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetLogsDelegate Is Nothing) Then
            Me.onBeginGetLogsDelegate = AddressOf Me.OnBeginGetLogs
        End If
        If (Me.onEndGetLogsDelegate Is Nothing) Then
            Me.onEndGetLogsDelegate = AddressOf Me.OnEndGetLogs
        End If
        If (Me.onGetLogsCompletedDelegate Is Nothing) Then
            Me.onGetLogsCompletedDelegate = AddressOf Me.OnGetLogsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetLogsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetLogsDelegate, Me.onGetLogsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetMessages with condition and order strings.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetMessages(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetMessages
        Return MyBase.Channel.BeginGetMessages(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetMessages(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_messages) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetMessages
        ' Returns List(Of GG_messages).
        Return MyBase.Channel.EndGetMessages(result)
    End Function
    
    ''' <summary>
    ''' Positional unpacking matching GetMessagesAsync's argument array.
    ''' </summary>
    Private Function OnBeginGetMessages(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetMessages(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the messages list for the completed callback.
    ''' </summary>
    Private Function OnEndGetMessages(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_messages) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetMessages(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Fires GetMessagesCompleted only when at least one handler is attached.
    ''' </summary>
    Private Sub OnGetMessagesCompleted(ByVal state As Object)
        If (Not (Me.GetMessagesCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetMessagesCompleted(Me, New GetMessagesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetMessagesAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetMessagesAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Delegate caching as for the other operations; the userState passed here is carried through
    ''' to the event untouched.
    ''' </summary>
    Public Overloads Sub GetMessagesAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetMessagesDelegate Is Nothing) Then
            Me.onBeginGetMessagesDelegate = AddressOf Me.OnBeginGetMessages
        End If
        If (Me.onEndGetMessagesDelegate Is Nothing) Then
            Me.onEndGetMessagesDelegate = AddressOf Me.OnEndGetMessages
        End If
        If (Me.onGetMessagesCompletedDelegate Is Nothing) Then
            Me.onGetMessagesCompletedDelegate = AddressOf Me.OnGetMessagesCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetMessagesDelegate, New Object() {strCondition, strOrder}, Me.onEndGetMessagesDelegate, Me.onGetMessagesCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetPatients.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetPatients(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetPatients
        Return MyBase.Channel.BeginGetPatients(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetPatients(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_patients) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetPatients
        ' Returns List(Of GG_patients) from the channel.
        Return MyBase.Channel.EndGetPatients(result)
    End Function
    
    ''' <summary>
    ''' Trace: GetPatientsAsync("c", "o") builds {"c", "o"}; this method reads strCondition = "c"
    ''' and strOrder = "o"; the channel then sets _args(0) = "c" and _args(1) = "o" and calls
    ''' BeginInvoke("GetPatients", ...).
    ''' </summary>
    Private Function OnBeginGetPatients(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetPatients(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The patients list travels on as element 0 of the results array.
    ''' </summary>
    Private Function OnEndGetPatients(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_patients) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetPatients(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Builds GetPatientsCompletedEventArgs from the framework args.
    ''' </summary>
    Private Sub OnGetPatientsCompleted(ByVal state As Object)
        If (Not (Me.GetPatientsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetPatientsCompleted(Me, New GetPatientsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetPatientsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetPatientsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the GetPatients delegates once and then starts the call.
    ''' </summary>
    Public Overloads Sub GetPatientsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetPatientsDelegate Is Nothing) Then
            Me.onBeginGetPatientsDelegate = AddressOf Me.OnBeginGetPatients
        End If
        If (Me.onEndGetPatientsDelegate Is Nothing) Then
            Me.onEndGetPatientsDelegate = AddressOf Me.OnEndGetPatients
        End If
        If (Me.onGetPatientsCompletedDelegate Is Nothing) Then
            Me.onGetPatientsCompletedDelegate = AddressOf Me.OnGetPatientsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetPatientsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetPatientsDelegate, Me.onGetPatientsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetResults with condition and order strings.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetResults(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetResults
        Return MyBase.Channel.BeginGetResults(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetResults(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_results) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetResults
        ' Returns List(Of GG_results).
        Return MyBase.Channel.EndGetResults(result)
    End Function
    
    ''' <summary>
    ''' Reads the two strings by position, as built by GetResultsAsync.
    ''' </summary>
    Private Function OnBeginGetResults(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetResults(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the results list as the single array element.
    ''' </summary>
    Private Function OnEndGetResults(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_results) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetResults(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetResultsCompleted when handlers exist; otherwise the reply is dropped.
    ''' </summary>
    Private Sub OnGetResultsCompleted(ByVal state As Object)
        If (Not (Me.GetResultsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetResultsCompleted(Me, New GetResultsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetResultsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetResultsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches delegates, then passes {strCondition, strOrder} and userState to InvokeAsync.
    ''' </summary>
    Public Overloads Sub GetResultsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetResultsDelegate Is Nothing) Then
            Me.onBeginGetResultsDelegate = AddressOf Me.OnBeginGetResults
        End If
        If (Me.onEndGetResultsDelegate Is Nothing) Then
            Me.onEndGetResultsDelegate = AddressOf Me.OnEndGetResults
        End If
        If (Me.onGetResultsCompletedDelegate Is Nothing) Then
            Me.onGetResultsCompletedDelegate = AddressOf Me.OnGetResultsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetResultsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetResultsDelegate, Me.onGetResultsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetSections.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetSections(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetSections
        Return MyBase.Channel.BeginGetSections(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetSections(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_sections) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetSections
        ' Returns List(Of GG_sections).
        Return MyBase.Channel.EndGetSections(result)
    End Function
    
    ''' <summary>
    ''' Unpacks condition and order in the order GetSectionsAsync packs them.
    ''' </summary>
    Private Function OnBeginGetSections(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetSections(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the sections list into the results array.
    ''' </summary>
    Private Function OnEndGetSections(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_sections) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetSections(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Forwards error, cancellation and user state with the results into
    ''' GetSectionsCompletedEventArgs.
    ''' </summary>
    Private Sub OnGetSectionsCompleted(ByVal state As Object)
        If (Not (Me.GetSectionsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetSectionsCompleted(Me, New GetSectionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetSectionsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetSectionsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the GetSections delegates on first call; each later call reuses them.
    ''' </summary>
    Public Overloads Sub GetSectionsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetSectionsDelegate Is Nothing) Then
            Me.onBeginGetSectionsDelegate = AddressOf Me.OnBeginGetSections
        End If
        If (Me.onEndGetSectionsDelegate Is Nothing) Then
            Me.onEndGetSectionsDelegate = AddressOf Me.OnEndGetSections
        End If
        If (Me.onGetSectionsCompletedDelegate Is Nothing) Then
            Me.onGetSectionsCompletedDelegate = AddressOf Me.OnGetSectionsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetSectionsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetSectionsDelegate, Me.onGetSectionsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetServices.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetServices(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetServices
        Return MyBase.Channel.BeginGetServices(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetServices(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_services) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetServices
        ' Returns List(Of GG_services).
        Return MyBase.Channel.EndGetServices(result)
    End Function
    
    ''' <summary>
    ''' Positional unpacking; index 0 is the condition and index 1 the order.
    ''' </summary>
    Private Function OnBeginGetServices(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetServices(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the services list for e.Results.
    ''' </summary>
    Private Function OnEndGetServices(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_services) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetServices(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetServicesCompleted through the captured context.
    ''' </summary>
    Private Sub OnGetServicesCompleted(ByVal state As Object)
        If (Not (Me.GetServicesCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetServicesCompleted(Me, New GetServicesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetServicesAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetServicesAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the GetServices delegates and starts the call.
    ''' </summary>
    Public Overloads Sub GetServicesAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetServicesDelegate Is Nothing) Then
            Me.onBeginGetServicesDelegate = AddressOf Me.OnBeginGetServices
        End If
        If (Me.onEndGetServicesDelegate Is Nothing) Then
            Me.onEndGetServicesDelegate = AddressOf Me.OnEndGetServices
        End If
        If (Me.onGetServicesCompletedDelegate Is Nothing) Then
            Me.onGetServicesCompletedDelegate = AddressOf Me.OnGetServicesCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetServicesDelegate, New Object() {strCondition, strOrder}, Me.onEndGetServicesDelegate, Me.onGetServicesCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetTests.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetTests(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetTests
        Return MyBase.Channel.BeginGetTests(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetTests(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_tests) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetTests
        ' Returns List(Of GG_tests).
        Return MyBase.Channel.EndGetTests(result)
    End Function
    
    ''' <summary>
    ''' Unpacks the two strings built by GetTestsAsync.
    ''' </summary>
    Private Function OnBeginGetTests(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetTests(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the tests list for e.Results.
    ''' </summary>
    Private Function OnEndGetTests(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_tests) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetTests(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetTestsCompleted when it has handlers.
    ''' </summary>
    Private Sub OnGetTestsCompleted(ByVal state As Object)
        If (Not (Me.GetTestsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetTestsCompleted(Me, New GetTestsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetTestsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetTestsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the GetTests delegates and starts the call with the two-element array.
    ''' </summary>
    Public Overloads Sub GetTestsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetTestsDelegate Is Nothing) Then
            Me.onBeginGetTestsDelegate = AddressOf Me.OnBeginGetTests
        End If
        If (Me.onEndGetTestsDelegate Is Nothing) Then
            Me.onEndGetTestsDelegate = AddressOf Me.OnEndGetTests
        End If
        If (Me.onGetTestsCompletedDelegate Is Nothing) Then
            Me.onGetTestsCompletedDelegate = AddressOf Me.OnGetTestsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetTestsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetTestsDelegate, Me.onGetTestsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetUnits.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetUnits(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetUnits
        Return MyBase.Channel.BeginGetUnits(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetUnits(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_units) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetUnits
        ' Returns List(Of GG_units).
        Return MyBase.Channel.EndGetUnits(result)
    End Function
    
    ''' <summary>
    ''' Unpacks the condition and order strings by index.
    ''' </summary>
    Private Function OnBeginGetUnits(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetUnits(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the units list as element 0 of the results array.
    ''' </summary>
    Private Function OnEndGetUnits(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_units) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetUnits(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetUnitsCompleted on the captured context.
    ''' </summary>
    Private Sub OnGetUnitsCompleted(ByVal state As Object)
        If (Not (Me.GetUnitsCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetUnitsCompleted(Me, New GetUnitsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetUnitsAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetUnitsAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the GetUnits delegates and starts the call.
    ''' </summary>
    Public Overloads Sub GetUnitsAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetUnitsDelegate Is Nothing) Then
            Me.onBeginGetUnitsDelegate = AddressOf Me.OnBeginGetUnits
        End If
        If (Me.onEndGetUnitsDelegate Is Nothing) Then
            Me.onEndGetUnitsDelegate = AddressOf Me.OnEndGetUnits
        End If
        If (Me.onGetUnitsCompletedDelegate Is Nothing) Then
            Me.onGetUnitsCompletedDelegate = AddressOf Me.OnGetUnitsCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetUnitsDelegate, New Object() {strCondition, strOrder}, Me.onEndGetUnitsDelegate, Me.onGetUnitsCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for GetUsers. It returns the same GG_users type that InsertUserLogo takes as its
    ''' argument.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetUsers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetUsers
        Return MyBase.Channel.BeginGetUsers(strCondition, strOrder, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndGetUsers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetUsers
        ' Returns List(Of GG_users).
        Return MyBase.Channel.EndGetUsers(result)
    End Function
    
    ''' <summary>
    ''' Unpacks the condition and order strings by position.
    ''' </summary>
    Private Function OnBeginGetUsers(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim strCondition As String = CType(inValues(0),String)
        Dim strOrder As String = CType(inValues(1),String)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginGetUsers(strCondition, strOrder, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Wraps the users list as the single results element.
    ''' </summary>
    Private Function OnEndGetUsers(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users) = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndGetUsers(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises GetUsersCompleted when handlers are attached.
    ''' </summary>
    Private Sub OnGetUsersCompleted(ByVal state As Object)
        If (Not (Me.GetUsersCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetUsersCompleted(Me, New GetUsersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetUsersAsync(ByVal strCondition As String, ByVal strOrder As String)
        Me.GetUsersAsync(strCondition, strOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the GetUsers delegates and starts the call.
    ''' </summary>
    Public Overloads Sub GetUsersAsync(ByVal strCondition As String, ByVal strOrder As String, ByVal userState As Object)
        If (Me.onBeginGetUsersDelegate Is Nothing) Then
            Me.onBeginGetUsersDelegate = AddressOf Me.OnBeginGetUsers
        End If
        If (Me.onEndGetUsersDelegate Is Nothing) Then
            Me.onEndGetUsersDelegate = AddressOf Me.OnEndGetUsers
        End If
        If (Me.onGetUsersCompletedDelegate Is Nothing) Then
            Me.onGetUsersCompletedDelegate = AddressOf Me.OnGetUsersCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginGetUsersDelegate, New Object() {strCondition, strOrder}, Me.onEndGetUsersDelegate, Me.onGetUsersCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Raw Begin for InsertUserLogo. Unlike the query operations, it sends one GG_users object
    ''' rather than strings, and it completes with an Integer.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginInsertUserLogo(ByVal obj_User As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginInsertUserLogo
        Return MyBase.Channel.BeginInsertUserLogo(obj_User, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndInsertUserLogo(ByVal result As System.IAsyncResult) As Integer Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndInsertUserLogo
        ' Returns the Integer produced by the service for this call.
        Return MyBase.Channel.EndInsertUserLogo(result)
    End Function
    
    ''' <summary>
    ''' The CType gives back the GG_users instance placed at index 0 by InsertUserLogoAsync. A
    ''' Nothing user passes through as Nothing.
    ''' </summary>
    Private Function OnBeginInsertUserLogo(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim obj_User As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users = CType(inValues(0),GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users)
        Return CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).BeginInsertUserLogo(obj_User, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Boxes the Integer into a one-element array, as for ExecuteSQL.
    ''' </summary>
    Private Function OnEndInsertUserLogo(ByVal result As System.IAsyncResult) As Object()
        Dim retVal As Integer = CType(Me,GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).EndInsertUserLogo(result)
        Return New Object() {retVal}
    End Function
    
    ''' <summary>
    ''' Raises InsertUserLogoCompleted with the boxed Integer among the results.
    ''' </summary>
    Private Sub OnInsertUserLogoCompleted(ByVal state As Object)
        If (Not (Me.InsertUserLogoCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent InsertUserLogoCompleted(Me, New InsertUserLogoCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub InsertUserLogoAsync(ByVal obj_User As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users)
        Me.InsertUserLogoAsync(obj_User, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the InsertUserLogo delegates; the array {obj_User} holds a reference to the caller's
    ''' object, which is sent when the begin delegate runs.
    ''' </summary>
    Public Overloads Sub InsertUserLogoAsync(ByVal obj_User As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users, ByVal userState As Object)
        If (Me.onBeginInsertUserLogoDelegate Is Nothing) Then
            Me.onBeginInsertUserLogoDelegate = AddressOf Me.OnBeginInsertUserLogo
        End If
        If (Me.onEndInsertUserLogoDelegate Is Nothing) Then
            Me.onEndInsertUserLogoDelegate = AddressOf Me.OnEndInsertUserLogo
        End If
        If (Me.onInsertUserLogoCompletedDelegate Is Nothing) Then
            Me.onInsertUserLogoCompletedDelegate = AddressOf Me.OnInsertUserLogoCompleted
        End If
        MyBase.InvokeAsync(Me.onBeginInsertUserLogoDelegate, New Object() {obj_User}, Me.onEndInsertUserLogoDelegate, Me.onInsertUserLogoCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Begin delegate for opening the channel. inValues is ignored because OpenAsync passes
    ''' Nothing; the call goes through ICommunicationObject.BeginOpen on this client.
    ''' </summary>
    Private Function OnBeginOpen(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return CType(Me,System.ServiceModel.ICommunicationObject).BeginOpen(callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes the open. It returns Nothing rather than an array because OpenCompleted carries no
    ''' results.
    ''' </summary>
    Private Function OnEndOpen(ByVal result As System.IAsyncResult) As Object()
        CType(Me,System.ServiceModel.ICommunicationObject).EndOpen(result)
        Return Nothing
    End Function
    
    ''' <summary>
    ''' Raises OpenCompleted with only Error, Cancelled and UserState; the framework's Results field
    ''' is not read.
    ''' </summary>
    Private Sub OnOpenCompleted(ByVal state As Object)
        If (Not (Me.OpenCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent OpenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub OpenAsync()
        Me.OpenAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Opens the channel without blocking. Calling an operation's XAsync method also works without
    ''' opening first, so this is needed only when the caller wants to learn about connection
    ''' failures before the first call.
    ''' </summary>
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
        ' Passes Nothing for inValues, since opening takes no arguments.
        MyBase.InvokeAsync(Me.onBeginOpenDelegate, Nothing, Me.onEndOpenDelegate, Me.onOpenCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Begin delegate for closing, routed through ICommunicationObject.BeginClose, the counterpart
    ''' of OnBeginOpen.
    ''' </summary>
    Private Function OnBeginClose(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return CType(Me,System.ServiceModel.ICommunicationObject).BeginClose(callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes the close; as with open, there are no results to return.
    ''' </summary>
    Private Function OnEndClose(ByVal result As System.IAsyncResult) As Object()
        CType(Me,System.ServiceModel.ICommunicationObject).EndClose(result)
        Return Nothing
    End Function
    
    ''' <summary>
    ''' Raises CloseCompleted. An error during the close shows up in e.Error rather than as a thrown
    ''' exception.
    ''' </summary>
    Private Sub OnCloseCompleted(ByVal state As Object)
        If (Not (Me.CloseCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).InvokeAsyncCompletedEventArgs)
            RaiseEvent CloseCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub CloseAsync()
        Me.CloseAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Closes the channel without blocking. Operations started after the close is requested cannot
    ''' use this client.
    ''' </summary>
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
        ' No argument array is passed; only the three delegates and userState.
        MyBase.InvokeAsync(Me.onBeginCloseDelegate, Nothing, Me.onEndCloseDelegate, Me.onCloseCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' ClientBase calls this when it needs a channel, and the result becomes MyBase.Channel. Every
    ''' public Begin and End method above therefore ends up in GG_ServiceClientChannel.
    ''' </summary>
    Protected Overrides Function CreateChannel() As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service
        Return New GG_ServiceClientChannel(Me)
    End Function
    
    ''' <summary>
    ''' Channel implementation returned by CreateChannel. Each Begin method packs its parameters
    ''' into an Object array and passes it with the operation name to ChannelBase.BeginInvoke. Each
    ''' End method passes the same name to EndInvoke and casts the returned Object to the contract's
    ''' result type.
    ''' </summary>
    Private Class GG_ServiceClientChannel
        Inherits System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service).ChannelBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service)
        Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service
        
        ''' <summary>
        ''' The owning client is passed to ChannelBase, so this channel sends over that client's
        ''' endpoint and inner channel.
        ''' </summary>
        Public Sub New(ByVal client As System.ServiceModel.ClientBase(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service))
            MyBase.New(client)
        End Sub
        
        Public Function BeginExecuteSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginExecuteSQL
            ' New Object((1) - 1) {} declares upper bound 0, giving an array of length 1 for the
            ' single instruction string.
            Dim _args() As Object = New Object((1) - 1) {}
            _args(0) = strInstruction
            ' The name "ExecuteSQL" must match an operation on the contract, and the array
            ' positions must match that operation's parameter order.
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("ExecuteSQL", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndExecuteSQL(ByVal result As System.IAsyncResult) As Integer Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndExecuteSQL
            ' (0) - 1 gives upper bound -1, which is an empty array. EndInvoke uses it for
            ' returned out parameters, and this operation has none.
            Dim _args() As Object = New Object((0) - 1) {}
            ' EndInvoke returns Object, so CType unboxes it to the Integer the contract declares.
            Dim _result As Integer = CType(MyBase.EndInvoke("ExecuteSQL", _args, result),Integer)
            Return _result
        End Function
        
        Public Function BeginGetSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetSQL
            ' A one-slot array for the instruction string, as in BeginExecuteSQL.
            Dim _args() As Object = New Object((1) - 1) {}
            _args(0) = strInstruction
            ' Sends under the operation name "GetSQL"; if this string and the contract's operation
            ' name differ, the call cannot be matched to an operation.
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetSQL", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetSQL(ByVal result As System.IAsyncResult) As String Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetSQL
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to String; the empty _args array again means no out parameters.
            Dim _result As String = CType(MyBase.EndInvoke("GetSQL", _args, result),String)
            Return _result
        End Function
        
        Public Function BeginGetAnalyzers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetAnalyzers
            ' (2) - 1 gives upper bound 1, so the array has two slots: index 0 for strCondition
            ' and index 1 for strOrder.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Passes the caller's callback and asyncState straight through, so on the event path
            ' they are the ones InvokeAsync supplied.
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetAnalyzers", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetAnalyzers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_analyzers) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetAnalyzers
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply Object to List(Of GG_analyzers).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_analyzers) = CType(MyBase.EndInvoke("GetAnalyzers", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_analyzers))
            Return _result
        End Function
        
        Public Function BeginGetConfigurations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetConfigurations
            ' Two slots, holding condition then order, in contract parameter order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as operation "GetConfigurations".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetConfigurations", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetConfigurations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_configuration) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetConfigurations
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_configuration).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_configuration) = CType(MyBase.EndInvoke("GetConfigurations", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_configuration))
            Return _result
        End Function
        
        Public Function BeginGetDestinations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetDestinations
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetDestinations".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetDestinations", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetDestinations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_destinations) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetDestinations
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_destinations).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_destinations) = CType(MyBase.EndInvoke("GetDestinations", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_destinations))
            Return _result
        End Function
        
        Public Function BeginGetLogs(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetLogs
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetLogs".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetLogs", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetLogs(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_logs) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetLogs
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_logs).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_logs) = CType(MyBase.EndInvoke("GetLogs", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_logs))
            Return _result
        End Function
        
        Public Function BeginGetMessages(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetMessages
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetMessages".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetMessages", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetMessages(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_messages) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetMessages
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_messages).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_messages) = CType(MyBase.EndInvoke("GetMessages", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_messages))
            Return _result
        End Function
        
        Public Function BeginGetPatients(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetPatients
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetPatients".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetPatients", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetPatients(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_patients) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetPatients
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_patients).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_patients) = CType(MyBase.EndInvoke("GetPatients", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_patients))
            Return _result
        End Function
        
        Public Function BeginGetResults(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetResults
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetResults".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetResults", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetResults(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_results) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetResults
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_results).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_results) = CType(MyBase.EndInvoke("GetResults", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_results))
            Return _result
        End Function
        
        Public Function BeginGetSections(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetSections
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetSections".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetSections", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetSections(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_sections) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetSections
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_sections).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_sections) = CType(MyBase.EndInvoke("GetSections", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_sections))
            Return _result
        End Function
        
        Public Function BeginGetServices(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetServices
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetServices".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetServices", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetServices(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_services) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetServices
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_services).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_services) = CType(MyBase.EndInvoke("GetServices", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_services))
            Return _result
        End Function
        
        Public Function BeginGetTests(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetTests
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetTests".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetTests", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetTests(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_tests) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetTests
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_tests).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_tests) = CType(MyBase.EndInvoke("GetTests", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_tests))
            Return _result
        End Function
        
        Public Function BeginGetUnits(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetUnits
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetUnits".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetUnits", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetUnits(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_units) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetUnits
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_units).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_units) = CType(MyBase.EndInvoke("GetUnits", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_units))
            Return _result
        End Function
        
        Public Function BeginGetUsers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginGetUsers
            ' Two slots for condition and order.
            Dim _args() As Object = New Object((2) - 1) {}
            _args(0) = strCondition
            _args(1) = strOrder
            ' Sends the arguments as "GetUsers".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("GetUsers", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndGetUsers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users) Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndGetUsers
            Dim _args() As Object = New Object((0) - 1) {}
            ' Casts the reply to List(Of GG_users).
            Dim _result As System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users) = CType(MyBase.EndInvoke("GetUsers", _args, result),System.Collections.Generic.List(Of GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users))
            Return _result
        End Function
        
        Public Function BeginInsertUserLogo(ByVal obj_User As GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.GG_users, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.BeginInsertUserLogo
            ' One slot, holding the GG_users object itself; it is serialized when the message is
            ' sent, not when it is stored here.
            Dim _args() As Object = New Object((1) - 1) {}
            _args(0) = obj_User
            ' Sends the user object as operation "InsertUserLogo".
            Dim _result As System.IAsyncResult = MyBase.BeginInvoke("InsertUserLogo", _args, callback, asyncState)
            Return _result
        End Function
        
        Public Function EndInsertUserLogo(ByVal result As System.IAsyncResult) As Integer Implements GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF.IGG_Service.EndInsertUserLogo
            Dim _args() As Object = New Object((0) - 1) {}
            ' Unboxes the reply to the Integer that EndInsertUserLogo and the completed event pass
            ' on.
            Dim _result As Integer = CType(MyBase.EndInvoke("InsertUserLogo", _args, result),Integer)
            Return _result
        End Function
    End Class
End Class
