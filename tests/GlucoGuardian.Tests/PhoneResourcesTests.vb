Imports Xunit

Public Class PhoneResourcesTests

    ' P2: the phone's strings come from the resource embedded under the name AppResources asks for.
    <Fact>
    Public Sub AppResourcesReturnTheirTexts()
        Assert.Equal("Patients", Global.My.Resources.AppResources.msg_Patients)
        Assert.Equal("Are you sure?", Global.My.Resources.AppResources.msg_AreYouSure)
        Assert.Equal("The User does not exist", Global.My.Resources.AppResources.msg_UserNotExists)
    End Sub

End Class
