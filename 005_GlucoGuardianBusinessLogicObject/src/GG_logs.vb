''' <summary>
''' Holds one log entry with its user id and login, type, method, computer name, description and
''' date.
''' </summary>
Public Class GG_logs
    Public Property LOG_id_log As Int32
    Public Property USE_id_user As Int32
    Public Property USE_login As String
    Public Property LOG_type As String
    Public Property LOG_method As String
    Public Property LOG_computer As String
    Public Property LOG_description As String
    Public Property LOG_date As Date
End Class
