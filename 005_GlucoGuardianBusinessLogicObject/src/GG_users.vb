' Holds one user account: id, name, login, password, an active flag, a logo image and a type. Each
' value sits behind a plain get/set property that stores and returns it with no checks or
' conversion.
Imports System.Data.SqlClient

Public Class GG_users
    Private _USE_id_user As Int32
    Private _USE_name As String
    Private _USE_login As String
    Private _USE_password As String
    ''' <summary>
    ''' The active flag is an Int32 rather than a Boolean, so any whole number can be stored; an
    ''' unassigned object reads 0.
    ''' </summary>
    Private _USE_active As Int32
    Private _USE_logo() As Byte
    Private _USE_type As String

    Property USE_id_user() As Int32
        Get
            Return Me._USE_id_user
        End Get
        Set(ByVal Value As Int32)
            Me._USE_id_user = Value
        End Set
    End Property

    Property USE_name() As String
        Get
            Return Me._USE_name
        End Get
        Set(ByVal Value As String)
            Me._USE_name = Value
        End Set
    End Property

    Property USE_login() As String
        Get
            Return Me._USE_login
        End Get
        Set(ByVal Value As String)
            Me._USE_login = Value
        End Set
    End Property

    Property USE_password() As String
        Get
            Return Me._USE_password
        End Get
        Set(ByVal Value As String)
            Me._USE_password = Value
        End Set
    End Property

    Property USE_active() As Int32
        Get
            Return Me._USE_active
        End Get
        Set(ByVal Value As Int32)
            Me._USE_active = Value
        End Set
    End Property

    Property USE_logo() As Byte()
        Get
            ' Returns the stored array itself rather than a copy, so a caller that changes its
            ' bytes also changes this object's logo; the setter likewise keeps the caller's array.
            ' The value is Nothing until assigned.
            Return Me._USE_logo
        End Get
        Set(ByVal Value() As Byte)
            Me._USE_logo = Value
        End Set
    End Property

    Property USE_type() As String
        Get
            Return Me._USE_type
        End Get
        Set(ByVal Value As String)
            Me._USE_type = Value
        End Set
    End Property


End Class
