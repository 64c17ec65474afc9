''' <summary>
''' Pairs a message's id, subject and date with one recipient user, that user's login and a status.
''' </summary>
Public Class GG_destinations
    Public Property MSG_id_message As Int32
    Public Property MSG_subject As String
    Public Property MSG_date As Date
    Public Property USE_id_user_dest As Int32
    Public Property USE_login As String
    Public Property MSD_status As String
End Class
