Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.ServiceModel
Imports SqlServerStandIn
Imports Xunit

''' <summary>
''' The SQL Server stand-in with a fresh database, and GG_Service self-hosted over it, each on a free
''' loopback port; DAO points at the service as the desktop program's start does.
''' </summary>
Public Class ServiceFixture
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly database As TdsServer
    Private ReadOnly host As ServiceHost

    Public Sub New()
        Dim scripts = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        Dim backend As New SqliteBackend(":memory:")
        backend.RunScript(File.ReadAllText(Path.Combine(scripts, "GlucoGuardian.schema.sql")))
        backend.RunScript(File.ReadAllText(Path.Combine(scripts, "GlucoGuardian.seed.sql")))
        database = New TdsServer(0, backend)
        database.Start()

        ' The service reads GlucoGuardianCS from this process's configuration, loaded once and read-only.
        Dim setting = ConfigurationManager.ConnectionStrings("GlucoGuardianCS")
        GetType(ConfigurationElement).GetField(If(Type.GetType("Mono.Runtime") Is Nothing, "_bReadOnly", "readOnly"),
                                               BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(setting, False)
        setting.ConnectionString = "Data Source=127.0.0.1," & database.Port & ";User ID=gluco;Password=gluco;Encrypt=False"

        Address = "http://127.0.0.1:" & FreePort() & "/GG_Service.svc"
        host = New ServiceHost(GetType(GlucoGuardian_WCF.GG_Service), New Uri(Address))
        host.AddServiceEndpoint(GetType(GlucoGuardian_WCF.IGG_Service), Binding(), "")
        host.Description.Behaviors.Find(Of System.ServiceModel.Description.ServiceDebugBehavior)().IncludeExceptionDetailInFaults = True
        host.Open()
        GlucoGuardian_DAO.DAO.SetWebService(Address)
    End Sub

    Public Shared Function Binding() As BasicHttpBinding
        Return New BasicHttpBinding With {.MaxReceivedMessageSize = Integer.MaxValue}
    End Function

    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Close()
        database.Stop()
    End Sub

End Class

<CollectionDefinition("Service")>
Public Class ServiceCollection
    Implements ICollectionFixture(Of ServiceFixture)
End Class
