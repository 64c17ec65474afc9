Imports GlucoGuardian.Business.Logic.Objects

''' <summary>
''' Static gateway: every method forwards its arguments to the one WCF client held in WCF, so all
''' callers in the process share one proxy and one endpoint address.
''' </summary>
Public Class DAO

    Public Shared strConnection As String
    ''' <summary>
    ''' Created once, the first time DAO is used, through the parameterless proxy constructor, so
    ''' its first endpoint comes from configuration. It is never replaced, so every call made
    ''' through DAO goes through this instance.
    ''' </summary>
    Public Shared WCF As New GlucoGuardian_WCF.GG_ServiceClient

    ''' <summary>
    ''' Redirects the shared proxy to strURL. ClientBase builds its channel from the endpoint on
    ''' first use and keeps it, so call this before any other DAO method, or the new address may not
    ''' take effect.
    ''' </summary>
    Public Shared Sub SetWebService(ByVal strURL As String)
        WCF.Endpoint.Address = New System.ServiceModel.EndpointAddress(strURL)
    End Sub

    ''' <summary>
    ''' Passes strInstruction to the service unchanged and returns the service's integer. The
    ''' Try/Catch only rethrows, so any service or communication exception reaches the caller.
    ''' </summary>
    Public Shared Function ExecuteSQL(ByVal strInstruction As String) As Integer
        Try
            Return WCF.ExecuteSQL(strInstruction)
        Catch ex As Exception
            ' Throws the same exception object again, so callers see the original type and
            ' message.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Follows the same path as ExecuteSQL, but returns the service's string result.
    ''' </summary>
    Public Shared Function GetSQL(ByVal strInstruction As String) As String
        Try
            Return WCF.GetSQL(strInstruction)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' strCondition and strOrder go to the service as given, with no checks made here. The list
    ''' rebuilt from the reply is returned directly. Each Get method below follows this pattern for
    ''' its own entity type.
    ''' </summary>
    Public Shared Function GetAnalyzers(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_analyzers)
        Try
            Return WCF.GetAnalyzers(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetConfigurations(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_configuration)
        Try
            Return WCF.GetConfigurations(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetDestinations(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_destinations)
        Try
            Return WCF.GetDestinations(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetLogs(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_logs)
        Try
            Return WCF.GetLogs(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetMessages(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_messages)
        Try
            Return WCF.GetMessages(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetPatients(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_patients)
        Try
            Return WCF.GetPatients(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetResults(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_results)
        Try
            Return WCF.GetResults(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetSections(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_sections)
        Try
            Return WCF.GetSections(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetServices(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_services)
        Try
            Return WCF.GetServices(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetTests(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_tests)
        Try
            Return WCF.GetTests(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetUnits(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_units)
        Try
            Return WCF.GetUnits(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetUsers(ByVal strCondition As String, ByVal strOrder As String) As List(Of GG_users)
        Try
            Return WCF.GetUsers(strCondition, strOrder)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sends the whole GG_users object to the service and returns the service's integer result,
    ''' rethrowing any failure like the other methods.
    ''' </summary>
    Public Shared Function InsertUserLogo(ByVal obj_User As GG_users) As Integer
        Try
            Return WCF.InsertUserLogo(obj_User)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
