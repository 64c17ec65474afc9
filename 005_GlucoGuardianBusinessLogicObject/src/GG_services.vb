' Pairs a service id with its description as two unchecked get/set properties; GG_results keeps
' its own copies of the same two values rather than a reference to this class.
Imports System.Data.SqlClient

Public Class GG_services
    Private _SER_id_service As Int32
    Private _SER_description As String

    Property SER_id_service() As Int32
        Get
            Return Me._SER_id_service
        End Get
        Set(ByVal Value As Int32)
            Me._SER_id_service = Value
        End Set
    End Property

    Property SER_description() As String
        Get
            Return Me._SER_description
        End Get
        Set(ByVal Value As String)
            Me._SER_description = Value
        End Set
    End Property

End Class
