' The libraries' examples, against a running GG_Service (see start-service).
' Usage: GlucoGuardianExamples.exe dao|phone [service address]
Imports System.ServiceModel
Imports System.Threading
Imports GlucoGuardian_DAO
Imports Phone = GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF

Module Program

    Sub Main(args As String())
        Dim address = If(args.Length > 1, args(1), "http://127.0.0.1:8733/GG_Service.svc")
        If args.Length > 0 AndAlso args(0) = "phone" Then PhoneClient(address) Else DataLayer(address)
    End Sub

    ''' <summary>The desktop's data layer: the users, then user 1's configuration.</summary>
    Sub DataLayer(address As String)
        DAO.SetWebService(address)
        For Each user In DAO.GetUsers("", "USE_id_user")
            Console.WriteLine("User " & user.USE_id_user & ": " & user.USE_login & " (" & user.USE_name & ", " & user.USE_type & ")")
        Next
        For Each setting In DAO.GetConfigurations("GG_configuration.USE_id_user=1", "")
            Console.WriteLine(setting.CFG_section & "/" & setting.CFG_variable & " = " & setting.CFG_value)
        Next
    End Sub

    ''' <summary>The phone's async client: users and patients, labelled with the phone's strings.</summary>
    Sub PhoneClient(address As String)
        Dim client As New Phone.GG_ServiceClient(New BasicHttpBinding(), New EndpointAddress(address))
        Dim pending As New CountdownEvent(2)
        AddHandler client.GetUsersCompleted,
            Sub(sender, e)
                If e.Error IsNot Nothing Then Console.WriteLine(e.Error.Message) Else _
                    e.Result.ForEach(Sub(u) Console.WriteLine(Global.My.Resources.AppResources.msg_User & ": " & u.USE_login & " (" & u.USE_name & ")"))
                pending.Signal()
            End Sub
        AddHandler client.GetPatientsCompleted,
            Sub(sender, e)
                If e.Error IsNot Nothing Then Console.WriteLine(e.Error.Message) Else _
                    Console.WriteLine(Global.My.Resources.AppResources.msg_Patients & ": " & e.Result.Count)
                pending.Signal()
            End Sub
        client.Open() ' Mono's channel refuses a second call while the first one opens it
        client.GetUsersAsync("", "")
        client.GetPatientsAsync("", "")
        pending.Wait()
    End Sub

End Module
