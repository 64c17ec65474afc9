' Pairs a section id with its description as two unchecked get/set properties; GG_results keeps
' its own copies of the same two values rather than a reference to this class.
Imports System.Data.SqlClient

Public Class GG_sections
    Private _SEC_id_section As Int32
    Private _SEC_description As String

    Property SEC_id_section() As Int32
        Get
            Return Me._SEC_id_section
        End Get
        Set(ByVal Value As Int32)
            Me._SEC_id_section = Value
        End Set
    End Property

    Property SEC_description() As String
        Get
            Return Me._SEC_description
        End Get
        Set(ByVal Value As String)
            Me._SEC_description = Value
        End Set
    End Property

End Class
