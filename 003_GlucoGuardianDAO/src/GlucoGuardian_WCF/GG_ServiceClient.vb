Option Strict On
Option Explicit On

Imports GlucoGuardian.Business.Logic.Objects

Namespace GlucoGuardian_WCF
    
    ''' <summary>
    ''' Proxy for the IGG_Service contract. ClientBase builds a channel from the chosen endpoint,
    ''' and each method forwards its arguments to that channel and returns whatever the service
    ''' replies. Because of the step-through attribute, the debugger skips these forwarding bodies.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GG_ServiceClient
        Inherits System.ServiceModel.ClientBase(Of GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service)
        Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration. ClientBase
        ''' throws if there is none, or more than one, so DAO's shared instance depends on exactly
        ''' one being configured.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Chooses a named endpoint from configuration, for when several are configured for the
        ''' same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding and behaviours of the named configured endpoint but replaces its
        ''' address with the given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but takes an EndpointAddress object, which can also carry
        ''' identity and headers for the endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely in code from a binding and an address, so no configuration
        ''' entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The statement string is sent unchanged. The integer comes back from the service, and its
        ''' meaning is set on the service side.
        ''' </summary>
        Public Function ExecuteSQL(ByVal strInstruction As String) As Integer Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.ExecuteSQL
            ' MyBase.Channel creates the channel on first access and reuses it on later calls.
            ' Service faults and transport failures surface here as exceptions, which DAO passes
            ' on to its callers.
            Return MyBase.Channel.ExecuteSQL(strInstruction)
        End Function
        
        ''' <summary>
        ''' Same forwarding as ExecuteSQL, except the service returns a string.
        ''' </summary>
        Public Function GetSQL(ByVal strInstruction As String) As String Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetSQL
            Return MyBase.Channel.GetSQL(strInstruction)
        End Function
        
        ''' <summary>
        ''' The condition and order strings reach the service operation untouched. The returned list
        ''' is deserialized into the shared business object types, so client and service must use
        ''' compatible definitions of those types.
        ''' </summary>
        Public Function GetAnalyzers(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_analyzers) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetAnalyzers
            Return MyBase.Channel.GetAnalyzers(strCondition, strOrder)
        End Function
        
        Public Function GetConfigurations(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_configuration) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetConfigurations
            Return MyBase.Channel.GetConfigurations(strCondition, strOrder)
        End Function
        
        Public Function GetDestinations(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_destinations) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetDestinations
            Return MyBase.Channel.GetDestinations(strCondition, strOrder)
        End Function
        
        Public Function GetLogs(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_logs) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetLogs
            Return MyBase.Channel.GetLogs(strCondition, strOrder)
        End Function
        
        Public Function GetMessages(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_messages) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetMessages
            Return MyBase.Channel.GetMessages(strCondition, strOrder)
        End Function
        
        Public Function GetPatients(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_patients) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetPatients
            Return MyBase.Channel.GetPatients(strCondition, strOrder)
        End Function
        
        Public Function GetResults(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_results) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetResults
            Return MyBase.Channel.GetResults(strCondition, strOrder)
        End Function
        
        Public Function GetSections(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_sections) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetSections
            Return MyBase.Channel.GetSections(strCondition, strOrder)
        End Function
        
        Public Function GetServices(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_services) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetServices
            Return MyBase.Channel.GetServices(strCondition, strOrder)
        End Function
        
        Public Function GetTests(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_tests) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetTests
            Return MyBase.Channel.GetTests(strCondition, strOrder)
        End Function
        
        Public Function GetUnits(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_units) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetUnits
            Return MyBase.Channel.GetUnits(strCondition, strOrder)
        End Function
        
        ''' <summary>
        ''' The user list is returned like the other lists. Any member that does not serialize will
        ''' not come back from the service.
        ''' </summary>
        Public Function GetUsers(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_users) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetUsers
            Return MyBase.Channel.GetUsers(strCondition, strOrder)
        End Function
        
        ''' <summary>
        ''' Serializes the whole GG_users object into the request, so every data member of the user
        ''' travels with this call. The integer returned is whatever the service reports.
        ''' </summary>
        Public Function InsertUserLogo(ByVal obj_User As GG_users) As Integer Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.InsertUserLogo
            Return MyBase.Channel.InsertUserLogo(obj_User)
        End Function
    End Class
End Namespace
