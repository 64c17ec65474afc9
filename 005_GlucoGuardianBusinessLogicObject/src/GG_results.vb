' Holds one measured result as a flat record: the reading and its limits, plus the patient,
' section, service, analyzer and test it belongs to, each given as an id paired with a readable
' text. Every stored value is a plain field behind a get/set property with no checks, so callers
' can fill it field by field in any order. Nothing ties an id to its text. RES_error is the only
' member with logic, and it is worked out on each read from RES_result and RES_incidence, so it
' follows whatever those two hold at that moment.
Imports System.Data.SqlClient

Public Class GG_results
    ''' <summary>
    ''' Record key; as an Int32 it reads 0 until assigned.
    ''' </summary>
    Private _RES_id_result As Int32
    Private _RES_barcode As String
    Private _PAT_id_patient As Int32
    Private _PAT_history_number As String
    Private _RES_date As DateTime
    ''' <summary>
    ''' Kept apart from RES_date although both are DateTime; an unassigned one reads as
    ''' DateTime.MinValue.
    ''' </summary>
    Private _RES_hour As DateTime
    ''' <summary>
    ''' Nothing until assigned; RES_error treats Nothing and an empty string alike as no incidence.
    ''' </summary>
    Private _RES_incidence As String
    ''' <summary>
    ''' Section, service and test each come as an id plus a text, with the same names as the fields
    ''' of GG_sections, GG_services and GG_tests. This class keeps its own copies rather than a
    ''' reference to those objects, so setting an id does not change its paired text.
    ''' </summary>
    Private _SEC_id_section As Int32
    Private _SEC_description As String
    Private _SER_id_service As Int32
    Private _SER_description As String
    Private _ANA_id_analyzer As Int32
    Private _ANA_factory_number As String
    ''' <summary>
    ''' Whole-number reading; 0 is also the value of an object whose result was never set, which
    ''' RES_error counts as no result when an incidence is present.
    ''' </summary>
    Private _RES_result As Int32
    Private _TES_id_test As Int32
    Private _TES_name As String
    ''' <summary>
    ''' Limits are whole numbers like RES_result; nothing in this class compares them with the
    ''' reading or with each other.
    ''' </summary>
    Private _RES_high As Int32
    Private _RES_low As Int32
    Private _RES_type As String
    Private _RES_operator As String
    Private _RES_reactive As String
    Private _RES_control As String
    Private _RES_level As String
    ''' <summary>
    ''' The only floating-point field; every other numeric value in the record is an Int32.
    ''' </summary>
    Private _RES_deviation As Double


    Property RES_id_result() As Int32
        Get
            Return Me._RES_id_result
        End Get
        Set(ByVal Value As Int32)
            Me._RES_id_result = Value
        End Set
    End Property

    Property RES_barcode() As String
        Get
            Return Me._RES_barcode
        End Get
        Set(ByVal Value As String)
            Me._RES_barcode = Value
        End Set
    End Property

    Property PAT_id_patient() As Int32
        Get
            Return Me._PAT_id_patient
        End Get
        Set(ByVal Value As Int32)
            Me._PAT_id_patient = Value
        End Set
    End Property

    Property PAT_history_number() As String
        Get
            Return Me._PAT_history_number
        End Get
        Set(ByVal Value As String)
            Me._PAT_history_number = Value
        End Set
    End Property

    Property RES_date() As DateTime
        Get
            Return Me._RES_date
        End Get
        Set(ByVal Value As DateTime)
            Me._RES_date = Value
        End Set
    End Property

    Property RES_hour() As DateTime
        Get
            Return Me._RES_hour
        End Get
        Set(ByVal Value As DateTime)
            Me._RES_hour = Value
        End Set
    End Property

    Property RES_incidence() As String
        Get
            Return Me._RES_incidence
        End Get
        Set(ByVal Value As String)
            Me._RES_incidence = Value
        End Set
    End Property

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

    Property ANA_id_analyzer() As Int32
        Get
            Return Me._ANA_id_analyzer
        End Get
        Set(ByVal Value As Int32)
            Me._ANA_id_analyzer = Value
        End Set
    End Property

    Property ANA_factory_number() As String
        Get
            Return Me._ANA_factory_number
        End Get
        Set(ByVal Value As String)
            Me._ANA_factory_number = Value
        End Set
    End Property

    Property RES_result() As Int32
        Get
            Return Me._RES_result
        End Get
        Set(ByVal Value As Int32)
            Me._RES_result = Value
        End Set
    End Property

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

    Property RES_high() As Int32
        Get
            Return Me._RES_high
        End Get
        Set(ByVal Value As Int32)
            Me._RES_high = Value
        End Set
    End Property

    Property RES_low() As Int32
        Get
            Return Me._RES_low
        End Get
        Set(ByVal Value As Int32)
            Me._RES_low = Value
        End Set
    End Property

    Property RES_type() As String
        Get
            Return Me._RES_type
        End Get
        Set(ByVal Value As String)
            Me._RES_type = Value
        End Set
    End Property

    Property RES_operator() As String
        Get
            Return Me._RES_operator
        End Get
        Set(ByVal Value As String)
            Me._RES_operator = Value
        End Set
    End Property

    Property RES_reactive() As String
        Get
            Return Me._RES_reactive
        End Get
        Set(ByVal Value As String)
            Me._RES_reactive = Value
        End Set
    End Property

    Property RES_control() As String
        Get
            Return Me._RES_control
        End Get
        Set(ByVal Value As String)
            Me._RES_control = Value
        End Set
    End Property

    Property RES_level() As String
        Get
            Return Me._RES_level
        End Get
        Set(ByVal Value As String)
            Me._RES_level = Value
        End Set
    End Property

    Property RES_deviation() As Double
        Get
            Return Me._RES_deviation
        End Get
        Set(ByVal Value As Double)
            Me._RES_deviation = Value
        End Set
    End Property

    ''' <summary>
    ''' An error reading: no result, with the analyzer's incidence in its place. Worked out from
    ''' the row's own fields, so it is not on the service's wire.
    ''' </summary>
    ReadOnly Property RES_error() As Boolean
        Get
            ' And does not short-circuit, so both tests always run, which is harmless here because
            ' neither has side effects. For example, result 0 with incidence "E" gives True,
            ' result 0 with incidence Nothing or "" gives False, and result 5 with any incidence
            ' gives False.
            Return Me._RES_result = 0 And Not String.IsNullOrEmpty(Me._RES_incidence)
        End Get
    End Property

End Class
