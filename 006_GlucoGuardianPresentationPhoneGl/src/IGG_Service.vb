
''' <summary>
''' Declares the client-side WCF contract for a remote service, with every operation split into a
''' Begin/End pair under the asynchronous pattern. Each Begin method sends its arguments and returns
''' an IAsyncResult at once. The callback later receives that result, and passing it to the matching
''' End method yields the reply or raises any fault. The Get operations share one shape, two strings
''' in and a typed list out, while the SQL and logo operations return a single value.
''' ConfigurationName ties this contract to an endpoint entry in the client configuration, so
''' renaming it means changing that entry as well.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="GlucoGuardian_WCF.IGG_Service")>  _
Public Interface IGG_Service
    
    ''' <summary>
    ''' Because AsyncPattern is true, WCF treats this method and EndExecuteSQL as one operation
    ''' named by the Action URI. Only strInstruction goes into the request, while callback and
    ''' asyncState stay on the client.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/ExecuteSQL", ReplyAction:="http://tempuri.org/IGG_Service/ExecuteSQLResponse")>  _
    Function BeginExecuteSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' WCF pairs this method with BeginExecuteSQL by name, so it needs no attribute of its own. It
    ''' must receive the IAsyncResult from that Begin call, and it is where the Integer reply
    ''' arrives or a service fault is thrown.
    ''' </summary>
    Function EndExecuteSQL(ByVal result As System.IAsyncResult) As Integer
    
    ''' <summary>
    ''' This has the same shape as ExecuteSQL: the instruction string is sent as given, and only the
    ''' reply type differs.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetSQL", ReplyAction:="http://tempuri.org/IGG_Service/GetSQLResponse")>  _
    Function BeginGetSQL(ByVal strInstruction As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' The reply comes back as one String, so any structure inside it is left for the caller to
    ''' parse.
    ''' </summary>
    Function EndGetSQL(ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' This is the first of the list queries. strCondition and strOrder are sent as plain strings,
    ''' and the contract does not check them, so their content must be in whatever form the service
    ''' accepts.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetAnalyzers", ReplyAction:="http://tempuri.org/IGG_Service/GetAnalyzersResponse")>  _
    Function BeginGetAnalyzers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' The reply is deserialized into a List of GG_analyzers, so that type must stay compatible
    ''' with the data the service sends.
    ''' </summary>
    Function EndGetAnalyzers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_analyzers)
    
    ''' <summary>
    ''' Action and ReplyAction must match the service's strings exactly, because renaming them on
    ''' one side only breaks message dispatch.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetConfigurations", ReplyAction:="http://tempuri.org/IGG_Service/GetConfigurationsResponse")>  _
    Function BeginGetConfigurations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetConfigurations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_configuration)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetDestinations", ReplyAction:="http://tempuri.org/IGG_Service/GetDestinationsResponse")>  _
    Function BeginGetDestinations(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetDestinations(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_destinations)
    
    ''' <summary>
    ''' This follows the same Begin/End pattern: an IAsyncResult comes back at once and the logs
    ''' arrive later through EndGetLogs.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetLogs", ReplyAction:="http://tempuri.org/IGG_Service/GetLogsResponse")>  _
    Function BeginGetLogs(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetLogs(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_logs)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetMessages", ReplyAction:="http://tempuri.org/IGG_Service/GetMessagesResponse")>  _
    Function BeginGetMessages(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetMessages(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_messages)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetPatients", ReplyAction:="http://tempuri.org/IGG_Service/GetPatientsResponse")>  _
    Function BeginGetPatients(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' If the callback runs before End is called, End can be called from the callback itself.
    ''' Calling it early instead waits for the reply.
    ''' </summary>
    Function EndGetPatients(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_patients)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetResults", ReplyAction:="http://tempuri.org/IGG_Service/GetResultsResponse")>  _
    Function BeginGetResults(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetResults(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_results)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetSections", ReplyAction:="http://tempuri.org/IGG_Service/GetSectionsResponse")>  _
    Function BeginGetSections(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetSections(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_sections)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetServices", ReplyAction:="http://tempuri.org/IGG_Service/GetServicesResponse")>  _
    Function BeginGetServices(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetServices(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_services)
    
    ''' <summary>
    ''' The query strings reach the service exactly as passed, so callers that build them from input
    ''' decide their whole content.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetTests", ReplyAction:="http://tempuri.org/IGG_Service/GetTestsResponse")>  _
    Function BeginGetTests(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetTests(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_tests)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetUnits", ReplyAction:="http://tempuri.org/IGG_Service/GetUnitsResponse")>  _
    Function BeginGetUnits(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetUnits(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_units)
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/GetUsers", ReplyAction:="http://tempuri.org/IGG_Service/GetUsersResponse")>  _
    Function BeginGetUsers(ByVal strCondition As String, ByVal strOrder As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' Each list End method is used only once per Begin call; the IAsyncResult from one operation
    ''' cannot be passed to another operation's End method.
    ''' </summary>
    Function EndGetUsers(ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of GG_users)
    
    ''' <summary>
    ''' Unlike the queries, this sends a whole GG_users object, which is serialized into the
    ''' request, so its type must match the service's data contract.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IGG_Service/InsertUserLogo", ReplyAction:="http://tempuri.org/IGG_Service/InsertUserLogoResponse")>  _
    Function BeginInsertUserLogo(ByVal obj_User As GG_users, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' This returns the service's Integer reply. As with every End method, call it once with the
    ''' IAsyncResult from BeginInsertUserLogo.
    ''' </summary>
    Function EndInsertUserLogo(ByVal result As System.IAsyncResult) As Integer
    
End Interface
