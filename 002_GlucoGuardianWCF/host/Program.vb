' Self-host for GG_Service: does the part that IIS does in production. It opens a ServiceHost with the
' binding and address of App.config and runs until stopped (Ctrl+C).
Imports System.ServiceModel
Imports System.Threading

Module Program

    Sub Main()
        Using host As New ServiceHost(GetType(GlucoGuardian_WCF.GG_Service))
            host.Open()
            For Each endpoint In host.Description.Endpoints
                Console.WriteLine("GG_Service listening at " & endpoint.Address.ToString())
            Next
            Thread.Sleep(Timeout.Infinite)
        End Using
    End Sub

End Module
