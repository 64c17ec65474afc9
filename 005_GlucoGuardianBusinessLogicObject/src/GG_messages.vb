''' <summary>
''' Holds a message's id, sender user id and login, subject, body and date, plus a type string kept
''' in a private backing field.
''' </summary>
Public Class GG_messages
    Public Property MSG_id_message As Int32
    Public Property USE_id_user As Int32
    Public Property USE_login As String
    Public Property MSG_subject As String
    Public Property MSG_message As String
    Public Property MSG_date As Date

    ''' <summary>
    ''' Nothing else touches _MSG_type; callers read and write it only through NewProperty, which
    ''' passes the value through unchanged.
    ''' </summary>
    Private _MSG_type As String
    Public Property NewProperty() As String
        Get
            Return _MSG_type
        End Get
        Set(ByVal value As String)
            _MSG_type = value
        End Set
    End Property

End Class
