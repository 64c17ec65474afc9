Imports System.Windows.Controls
Imports System.Windows
Imports GlucoGuardian.Business.Logic.Objects
Imports GlucoGuardian_DAO

Partial Public Class Messages
    Inherits Page

    Private Sub Messages_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Try
            ' Fills three views for the logged-in user: messages they sent (newest first), their
            ' received destination rows (newest first), and a recipient tree of every user whose
            ' type does not contain ADMIN, excluding the user themself.
            Me.griSended.ItemsSource = DAO.GetMessages("GG_messages.USE_id_user=" & MainWindow.logedUser.USE_id_user, "MSG_date DESC")
            Me.griReceived.ItemsSource = DAO.GetDestinations("USE_id_user_dest=" & MainWindow.logedUser.USE_id_user, "MSG_date DESC")
            Me.treDestinations.ItemsSource = DAO.GetUsers("USE_type NOT LIKE '%ADMIN%' AND USE_id_user <>" & MainWindow.logedUser.USE_id_user, "")
            Me.txtSubject.Focus()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub btnResetMessage_Click(sender As Object, e As RoutedEventArgs) Handles btnResetMessage.Click
        Try
            Me.txtSubject.Text = ""
            Me.txtMessage.Text = ""
            ' Resets the remaining-character counter to the same 250 limit that txtMessage_KeyUp
            ' counts down from.
            Me.txtChars.Content = "250"
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub btnSendMessage_Click(sender As Object, e As RoutedEventArgs) Handles btnSendMessage.Click
        Try
            ' The subject and message are checked before the recipients, so a form with empty text
            ' and no ticked recipients shows only the subject error.
            If Me.txtSubject.Text <> "" And Me.txtMessage.Text <> "" Then
                If Me.treDestinations.CheckedItems.Count <> 0 Then
                    ' Single quotes are swapped for an acute accent because these values are
                    ' placed inside quoted SQL string literals, where a quote would end the
                    ' literal early.
                    Dim subjectCleared As String = Replace(Me.txtSubject.Text, "'", "´")
                    Dim messageCleared As String = Replace(Me.txtMessage.Text, "'", "´")
                    ' Inserts the message and, in the same batch, selects SCOPE_IDENTITY() so the
                    ' new message id can be used as the foreign key for each destination row
                    ' below.
                    Dim idMessage As Long = CLng(DAO.GetSQL("INSERT INTO GG_messages (USE_id_user,MSG_subject,MSG_message,MSG_date) VALUES(" & MainWindow.logedUser.USE_id_user & ",'" & subjectCleared & "','" & messageCleared & "','" & Format(Now(), "yyyyMMdd HH:mm:ss") & "')" & ";SELECT SCOPE_IDENTITY()"))
                    MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), "New message added, subject:" & subjectCleared)
                    For Each item In treDestinations.CheckedItems
                        Dim user As New GG_users
                        user = CType(item, GG_users)
                        ' Each ticked user gets one destination row starting in status RECEIVED;
                        ' txtMessage_Loaded later changes it to READED.
                        DAO.ExecuteSQL("INSERT INTO GG_destinations (MSG_id_message,USE_id_user_dest,MSD_status) VALUES(" & idMessage & "," & user.USE_id_user & ",'RECEIVED')")
                        MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), "Message recipient:" & user.USE_login)
                    Next
                    ' Reuses the reset handler with placeholder arguments to clear the form after
                    ' sending.
                    btnResetMessage_Click(New Object, New RoutedEventArgs)
                    ' Rebinds the recipient tree to a fresh user query once every destination row
                    ' has been written.
                    Me.treDestinations.ItemsSource = DAO.GetUsers("USE_type NOT LIKE '%ADMIN%' AND USE_id_user <>" & MainWindow.logedUser.USE_id_user, "")
                Else
                    MainWindow.ShowMessage(My.Resources.Resource.msg_RecipientError)
                End If
            Else
                MainWindow.ShowMessage(My.Resources.Resource.msg_SubjectError)
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub txtDestinations_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim message As New GG_messages
            ' Late-bound through Object: the row's message is taken from the DataContext two
            ' parents above the text box.
            message = CType(sender.Parent.Parent.Datacontext, GG_messages)
            Dim aux As String
            ' Builds one "login -> status" line per recipient of the sent message, for example
            ' "ana -> READED".
            For Each item In DAO.GetDestinations("GG_destinations.MSG_id_message=" & message.MSG_id_message, "")
                aux += item.USE_login & " -> " & item.MSD_status & vbNewLine
            Next
            sender.Text = aux
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub txtUserFrom_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim message As New GG_destinations
            message = CType(sender.Parent.Parent.Datacontext, GG_destinations)
            ' Looks up the received message by id and shows its sender's login. It takes the first
            ' result, so an empty result raises an error that goes to ExceptionManagement.
            sender.Text = DAO.GetMessages("MSG_id_message=" & message.MSG_id_message, "")(0).USE_login
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub txtMessage_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim message As New GG_destinations
            message = CType(sender.Parent.Parent.Datacontext, GG_destinations)
            ' The message is marked READED as soon as its text box loads, before its text is
            ' fetched, so simply displaying the row counts as reading it.
            DAO.ExecuteSQL("UPDATE GG_destinations SET MSD_status='READED' WHERE MSG_id_message=" & message.MSG_id_message & " AND USE_id_user_dest=" & message.USE_id_user_dest)
            sender.Text = DAO.GetMessages("MSG_id_message=" & message.MSG_id_message, "")(0).MSG_message
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), "Message readed, subject:" & message.MSG_subject)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    Private Sub txtMessage_KeyUp(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles txtMessage.KeyUp
        Try
            ' The counter is 250 minus the current length. For example, 240 characters gives 10.
            ' At 260 characters the value would be -10, so the label is not updated and keeps its
            ' last non-negative value. Input length itself is not limited here.
            Dim available As Integer = (250 - Len(Me.txtMessage.Text))
            If available >= 0 Then Me.txtChars.Content = available
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

End Class
