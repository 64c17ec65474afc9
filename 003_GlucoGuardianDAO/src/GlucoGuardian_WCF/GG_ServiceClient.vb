Option Strict On
Option Explicit On

Imports GlucoGuardian.Business.Logic.Objects

Namespace GlucoGuardian_WCF
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GG_ServiceClient
        Inherits System.ServiceModel.ClientBase(Of GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service)
        Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service
        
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
        
        Public Function ExecuteSQL(ByVal strConnection As String, ByVal strInstruction As String) As Integer Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.ExecuteSQL
            Return MyBase.Channel.ExecuteSQL(strConnection, strInstruction)
        End Function
        
        Public Function GetSQL(ByVal strConnection As String, ByVal strInstruction As String) As String Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetSQL
            Return MyBase.Channel.GetSQL(strConnection, strInstruction)
        End Function
        
        Public Function GetAnalyzers(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_analyzers) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetAnalyzers
            Return MyBase.Channel.GetAnalyzers(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetConfigurations(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_configuration) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetConfigurations
            Return MyBase.Channel.GetConfigurations(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetDestinations(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_destinations) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetDestinations
            Return MyBase.Channel.GetDestinations(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetLogs(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_logs) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetLogs
            Return MyBase.Channel.GetLogs(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetMessages(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_messages) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetMessages
            Return MyBase.Channel.GetMessages(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetPatients(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_patients) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetPatients
            Return MyBase.Channel.GetPatients(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetResults(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_results) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetResults
            Return MyBase.Channel.GetResults(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetSections(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_sections) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetSections
            Return MyBase.Channel.GetSections(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetServices(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_services) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetServices
            Return MyBase.Channel.GetServices(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetTests(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_tests) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetTests
            Return MyBase.Channel.GetTests(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetUnits(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_units) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetUnits
            Return MyBase.Channel.GetUnits(strConnection, strCondition, strOrder)
        End Function
        
        Public Function GetUsers(ByVal strConnection As String, ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.List(Of GG_users) Implements GlucoGuardian_DAO.GlucoGuardian_WCF.IGG_Service.GetUsers
            Return MyBase.Channel.GetUsers(strConnection, strCondition, strOrder)
        End Function
    End Class
End Namespace
