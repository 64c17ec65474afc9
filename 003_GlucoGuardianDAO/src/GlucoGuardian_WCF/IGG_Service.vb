Option Strict On
Option Explicit On

Namespace GlucoGuardian_WCF
    
    '''<summary>
    '''Interfaccia dei servizi applicativi
    '''</summary>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="GlucoGuardian_WCF.IGG_Service"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface IGG_Service
        
        ''' <summary>
        ''' The Action and ReplyAction URIs name the request and reply messages, and WCF routes each
        ''' call by its Action, so these strings must match the service side exactly. ExecuteSQL
        ''' sends one instruction string and gets a single Integer back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/ExecuteSQL", ReplyAction:="http://tempuri.org/IGG_Service/ExecuteSQLResponse")>  _
        Function ExecuteSQL(ByVal strInstruction As String) As Integer
        
        ''' <summary>
        ''' GetSQL takes the same single string as ExecuteSQL, but its reply carries a String
        ''' instead of an Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetSQL", ReplyAction:="http://tempuri.org/IGG_Service/GetSQLResponse")>  _
        Function GetSQL(ByVal strInstruction As String) As String
        
        ''' <summary>
        ''' GetAnalyzers begins a run of operations with one shape: two strings go out and a generic
        ''' List of one business object type comes back. Each element type must be serializable by
        ''' WCF for the reply to be built.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetAnalyzers", ReplyAction:="http://tempuri.org/IGG_Service/GetAnalyzersResponse")>  _
        Function GetAnalyzers(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_analyzers)
        
        ''' <summary>
        ''' WCF uses parameter names as element names in the message body, so renaming strCondition
        ''' or strOrder here changes the wire format and client and service must change together.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetConfigurations", ReplyAction:="http://tempuri.org/IGG_Service/GetConfigurationsResponse")>  _
        Function GetConfigurations(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_configuration)
        
        ''' <summary>
        ''' Returns GG_destinations items through the same two-string request shape as the other
        ''' list operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetDestinations", ReplyAction:="http://tempuri.org/IGG_Service/GetDestinationsResponse")>  _
        Function GetDestinations(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_destinations)
        
        ''' <summary>
        ''' The tempuri.org prefix in these URIs is WCF's default namespace, which applies because
        ''' the contract attribute sets no Namespace of its own.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetLogs", ReplyAction:="http://tempuri.org/IGG_Service/GetLogsResponse")>  _
        Function GetLogs(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_logs)
        
        ''' <summary>
        ''' Returns GG_messages items, and its Action pair is distinct from every other operation's
        ''' so dispatch stays unambiguous.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetMessages", ReplyAction:="http://tempuri.org/IGG_Service/GetMessagesResponse")>  _
        Function GetMessages(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_messages)
        
        ''' <summary>
        ''' Returns GG_patients items, and a large list arrives as one reply message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetPatients", ReplyAction:="http://tempuri.org/IGG_Service/GetPatientsResponse")>  _
        Function GetPatients(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_patients)
        
        ''' <summary>
        ''' Returns GG_results items, and any new list operation added to this run needs its own
        ''' unique Action and ReplyAction pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetResults", ReplyAction:="http://tempuri.org/IGG_Service/GetResultsResponse")>  _
        Function GetResults(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_results)
        
        ''' <summary>
        ''' Returns GG_sections items using the same argument names and order as its neighbours.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetSections", ReplyAction:="http://tempuri.org/IGG_Service/GetSectionsResponse")>  _
        Function GetSections(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_sections)
        
        ''' <summary>
        ''' Returns GG_services items, and its reply URI follows the pattern of the operation name
        ''' plus "Response".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetServices", ReplyAction:="http://tempuri.org/IGG_Service/GetServicesResponse")>  _
        Function GetServices(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_services)
        
        ''' <summary>
        ''' Returns GG_tests items through the same request and reply pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetTests", ReplyAction:="http://tempuri.org/IGG_Service/GetTestsResponse")>  _
        Function GetTests(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_tests)
        
        ''' <summary>
        ''' Returns GG_units items, so the element type must stay in step between client and service
        ''' assemblies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetUnits", ReplyAction:="http://tempuri.org/IGG_Service/GetUnitsResponse")>  _
        Function GetUnits(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_units)
        
        ''' <summary>
        ''' Returns GG_users items, the same type that InsertUserLogo below sends as its argument.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/GetUsers", ReplyAction:="http://tempuri.org/IGG_Service/GetUsersResponse")>  _
        Function GetUsers(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GlucoGuardian.Business.Logic.Objects.GG_users)
        
        ''' <summary>
        ''' InsertUserLogo is the one operation here that sends a business object rather than
        ''' strings. The whole GG_users instance is serialized into the request, and the reply is a
        ''' single Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IGG_Service/InsertUserLogo", ReplyAction:="http://tempuri.org/IGG_Service/InsertUserLogoResponse")>  _
        Function InsertUserLogo(ByVal obj_User As GlucoGuardian.Business.Logic.Objects.GG_users) As Integer
        
    End Interface
    
End Namespace
