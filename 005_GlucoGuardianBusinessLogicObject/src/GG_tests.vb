' Describes a test by id and name, together with the unit its values are expressed in, all as
' plain get/set properties with no checks.
Imports System.Data.SqlClient

Public Class GG_tests
    Private _TES_id_test As Int32
    Private _TES_name As String
    ''' <summary>
    ''' The unit's id and text sit directly on the test, with the same names as in GG_units, so a
    ''' test carries its unit's values without holding a GG_units object.
    ''' </summary>
    Private _UNI_id_units As Int32
    Private _UNI_description As String

    Property TES_id_test() As Int32
        Get
            Return Me._TES_id_test
        End Get
        Set(ByVal Value As Int32)
            Me._TES_id_test = Value
        End Set
    End Property

    Property TES_name() As String
        Get
            Return Me._TES_name
        End Get
        Set(ByVal Value As String)
            Me._TES_name = Value
        End Set
    End Property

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
