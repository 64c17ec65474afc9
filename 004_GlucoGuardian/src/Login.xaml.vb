Imports System.Windows
Imports System.Windows.Controls
Imports GlucoGuardian_DAO

''' <summary>
''' The menu area: checks the login of an active user, loads that user's configuration and periods,
''' then offers the pages, each of which adapts itself to the user type.
''' </summary>
Partial Public Class Login
    Inherits Page

    Private Sub btnLogin_Click(sender As Object, e As RoutedEventArgs) Handles btnLogin.Click
        Try
            ' Compared here, so the typed text never reaches the SQL.
            Dim user = DAO.GetUsers("USE_active=1", "").FirstOrDefault(Function(u) u.USE_login = txtLogin.Text AndAlso u.USE_password = txtPassword.Password)
            If user Is Nothing Then
                MainWindow.ShowMessage(My.Resources.Resource.msg_LoginError)
                Exit Sub
            End If
            MainWindow.logedUser = user
            MainWindow.userConfig = DAO.GetConfigurations("GG_configuration.USE_id_user =" & user.USE_id_user, "")
            MOD_GG_utils.InitializePeriods(MainWindow.GetVariable("General", "Periods"))
            stkLogin.Visibility = Visibility.Collapsed
            stkMenu.Visibility = Visibility.Visible
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub btnResults_Click(sender As Object, e As RoutedEventArgs) Handles btnResults.Click
        MainWindow.ChangeContent("Results.xaml")
    End Sub

    Private Sub btnPatients_Click(sender As Object, e As RoutedEventArgs) Handles btnPatients.Click
        MainWindow.ChangeContent("Patients.xaml")
    End Sub

    Private Sub btnMessages_Click(sender As Object, e As RoutedEventArgs) Handles btnMessages.Click
        MainWindow.ChangeContent("Messages.xaml")
    End Sub

    Private Sub btnConfiguration_Click(sender As Object, e As RoutedEventArgs) Handles btnConfiguration.Click
        MainWindow.ChangeContent("Configuration.xaml")
    End Sub

End Class
