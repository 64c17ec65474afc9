Imports GlucoGuardian.Business.Logic.Objects

Public Class DAO

    Public Shared strConnection As String
    Public Shared WCF As New GlucoGuardian_WCF.GG_ServiceClient

    Public Shared Sub SetWebService(ByVal strURL As String)
        WCF.Endpoint.Address = New System.ServiceModel.EndpointAddress(strURL)
    End Sub

    Public Shared Function ExecuteSQL(ByVal strInstruction As String) As Integer
        Try
            Return WCF.ExecuteSQL(strInstruction)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetSQL(ByVal strInstruction As String) As String
        Try
            Return WCF.GetSQL(strInstruction)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function GetAnalyzers(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_analyzers)
        Dim List As New List(Of GG_analyzers)
        Try
            List = WCF.GetAnalyzers(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetConfigurations(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_configuration)
        Dim List As New List(Of GG_configuration)
        Try
            List = WCF.GetConfigurations(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetDestinations(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_destinations)
        Dim List As New List(Of GG_destinations)
        Try
            List = WCF.GetDestinations(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetLogs(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_logs)
        Dim List As New List(Of GG_logs)
        Try
            List = WCF.GetLogs(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetMessages(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_messages)
        Dim List As New List(Of GG_messages)
        Try
            List = WCF.GetMessages(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetPatients(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_patients)
        Dim List As New List(Of GG_patients)
        Try
            List = WCF.GetPatients(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetResults(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_results)
        Dim List As New List(Of GG_results)
        Try
            List = WCF.GetResults(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetSections(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_sections)
        Dim List As New List(Of GG_sections)
        Try
            List = WCF.GetSections(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetServices(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_services)
        Dim List As New List(Of GG_services)
        Try
            List = WCF.GetServices(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetTests(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_tests)
        Dim List As New List(Of GG_tests)
        Try
            List = WCF.GetTests(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetUnits(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_units)
        Dim List As New List(Of GG_units)
        Try
            List = WCF.GetUnits(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function GetUsers(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_users)
        Dim List As New List(Of GG_users)
        Try
            List = WCF.GetUsers(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
        Return List
    End Function
    Public Shared Function InsertUserLogo(ByVal obj_User As GG_users) As Integer
        Try
            Return WCF.InsertUserLogo(obj_User)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
