Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GlucoGuardian.Presentation.Phone.GlucoGuardian_WCF
Imports Xunit

''' <summary>P1: the phone's async client against the self-hosted service and the stand-in.</summary>
<Collection("Service")>
Public Class PhoneClientTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh client.
    ''' </summary>
    Private ReadOnly client As GG_ServiceClient

    Public Sub New(fixture As ServiceFixture)
        ' The client uses the same binding as the host, with the same large message limit, and the
        ' fixture's address.
        client = New GG_ServiceClient(ServiceFixture.Binding(), New EndpointAddress(fixture.Address))
    End Sub

    <Fact>
    Public Sub AnAsyncCallRaisesItsCompletedEventWithTheRows()
        ' The client uses the event-based async pattern. The TaskCompletionSource turns the
        ' Completed event into a task that the test can wait on.
        Dim completed As New TaskCompletionSource(Of GetUsersCompletedEventArgs)
        AddHandler client.GetUsersCompleted, Sub(sender, e) completed.SetResult(e)
        client.GetUsersAsync("USE_id_user=1", "")
        ' Wait returns False after 30 seconds, so a lost event fails the test instead of hanging
        ' it.
        Assert.True(completed.Task.Wait(30000))
        Dim user = Assert.Single(completed.Task.Result.Result)
        Assert.Equal({"admin", "ADMIN"}, {user.USE_login, user.USE_type})
    End Sub

    <Fact>
    Public Sub InsertUserLogoAsyncStoresTheImage()
        Dim logo As Byte() = {137, 80, 78, 71, 0, 255}
        Dim completed As New TaskCompletionSource(Of InsertUserLogoCompletedEventArgs)
        AddHandler client.InsertUserLogoCompleted, Sub(sender, e) completed.SetResult(e)
        client.InsertUserLogoAsync(New GG_users With {.USE_id_user = 1, .USE_logo = logo})
        Assert.True(completed.Task.Wait(30000))
        ' Result is the affected row count. The next line reads the bytes back through DAO
        ' directly, not through the phone client.
        Assert.Equal(1, completed.Task.Result.Result)
        Assert.Equal(logo, GlucoGuardian_DAO.DAO.GetUsers("USE_id_user=1", "")(0).USE_logo)
    End Sub

    <Fact>
    Public Sub AFailingCallReachesTheHandlerAsError()
        Dim completed As New TaskCompletionSource(Of GetPatientsCompletedEventArgs)
        AddHandler client.GetPatientsCompleted, Sub(sender, e) completed.SetResult(e)
        client.GetPatientsAsync("PAT_no_such_column=1", "")
        Assert.True(completed.Task.Wait(30000))
        ' A failed call raises the same event with Error set to the FaultException; reading Result
        ' instead would throw.
        Assert.IsAssignableFrom(Of FaultException)(completed.Task.Result.Error)
    End Sub

End Class
