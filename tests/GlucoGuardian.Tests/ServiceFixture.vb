Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.ServiceModel
Imports Xunit

''' <summary>
''' The SQL Server stand-in with a fresh database, and GG_Service self-hosted over it, each on a free
''' loopback port; DAO points at the service as the desktop program's start does.
''' </summary>
Public Class ServiceFixture
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly database As Process
    Private ReadOnly host As ServiceHost

    Public Sub New()
        ' The stand-in runs as its own process, as it does beside the self-hosted service.
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim standIn = Path.Combine(folder, "SqlServerStandIn.exe")
        Dim arguments = "0 :memory: """ & Path.Combine(folder, "Database", "GlucoGuardian.schema.sql") & """ """ & Path.Combine(folder, "Database", "GlucoGuardian.seed.sql") & """"
        Dim onMono = Type.GetType("Mono.Runtime") IsNot Nothing
        database = Process.Start(New ProcessStartInfo(If(onMono, "mono", standIn), If(onMono, """" & standIn & """ ", "") & arguments) With
                                 {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim port = database.StandardOutput.ReadLine().Split(","c).Last()

        ' The service reads GlucoGuardianCS from this process's configuration, loaded once and read-only.
        Dim setting = ConfigurationManager.ConnectionStrings("GlucoGuardianCS")
        GetType(ConfigurationElement).GetField(If(onMono, "readOnly", "_bReadOnly"),
                                               BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(setting, False)
        setting.ConnectionString = "Data Source=127.0.0.1," & port & ";User ID=gluco;Password=gluco;Encrypt=False"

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
        database.Kill()
    End Sub

End Class

<CollectionDefinition("Service")>
Public Class ServiceCollection
    Implements ICollectionFixture(Of ServiceFixture)
End Class
