' Pairs a unit id with its description as two unchecked get/set properties; GG_tests carries the
' same two values directly under the same names.
Imports System.Data.SqlClient

Public Class GG_units
    Private _UNI_id_units As Int32
    Private _UNI_description As String

    Property UNI_id_units() As Int32
        Get
            Return Me._UNI_id_units
        End Get
        Set(ByVal Value As Int32)
            Me._UNI_id_units = Value
        End Set
    End Property

    Property UNI_description() As String
        Get
            Return Me._UNI_description
        End Get
        Set(ByVal Value As String)
            Me._UNI_description = Value
        End Set
    End Property


End Class
