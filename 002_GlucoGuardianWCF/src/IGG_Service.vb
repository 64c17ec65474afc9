Imports GlucoGuardian.Business.Logic.Objects
Imports System.ServiceModel

''' <summary>
''' WCF exposes this interface as a service contract, and a member reaches clients only if it
''' carries OperationContract, so a new method without that attribute stays invisible to callers.
''' </summary>
<ServiceContract()>
Public Interface IGG_Service
    ''' <summary>
    ''' Only an Integer comes back from this operation, while GetSQL returns a single String rather
    ''' than typed objects.
    ''' </summary>
    <OperationContract()>
    Function ExecuteSQL(ByVal strInstruction As String) As Integer
    <OperationContract()>
    Function GetSQL(ByVal strInstruction As String) As String
    ''' <summary>
    ''' The trailing underscore here and the bare attribute lines above behave the same, because
    ''' Visual Basic continues a line after an attribute. WCF sends these IEnumerable results to
    ''' clients as arrays, so every element type must be serializable by WCF.
    ''' </summary>
    <OperationContract()> _
    Function GetAnalyzers(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_analyzers)
    <OperationContract()> _
    Function GetConfigurations(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_configuration)
    <OperationContract()> _
    Function GetDestinations(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_destinations)
    <OperationContract()> _
    Function GetLogs(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_logs)
    <OperationContract()> _
    Function GetMessages(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_messages)
    <OperationContract()> _
    Function GetPatients(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_patients)
    <OperationContract()> _
    Function GetResults(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_results)
    <OperationContract()> _
    Function GetSections(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_sections)
    <OperationContract()> _
    Function GetServices(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_services)
    <OperationContract()> _
    Function GetTests(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_tests)
    <OperationContract()> _
    Function GetUnits(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_units)
    <OperationContract()> _
    Function GetUsers(ByVal strCondition As String, strOrder As String) As IEnumerable(Of GG_users)
    ''' <summary>
    ''' The whole GG_users object is serialized to the service, and an Integer is returned.
    ''' </summary>
    <OperationContract()> _
    Function InsertUserLogo(ByVal obj_User As GG_users) As Integer

End Interface
