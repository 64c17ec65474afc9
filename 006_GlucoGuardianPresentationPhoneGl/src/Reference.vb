' Defines the record types exchanged through DataContractSerializer, together with a set of
' asynchronous completion argument types that each hold one typed result. Every record class keeps
' its values in private backing fields behind properties. Each setter first checks whether the new
' value differs from the stored one. Only then does it store the value and raise PropertyChanged
' with the property's name, so bound views re-read just that member. A completion object receives
' the call's outcome as an Object array and casts its first element when Result is read. Reading
' Result throws instead of returning when the call failed or was cancelled, so callers check Error
' and Cancelled first.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization
Imports System.ServiceModel


''' <summary>
''' GG_analyzers holds ANA_factory_number and ANA_id_analyzer. Its contract namespace is joined from
''' two string literals, which gives the same text as the single-literal namespace of the later
''' classes. The serializer matches types by this name and namespace, so changing either part stops
''' instances from mapping onto incoming data. DebuggerStepThrough makes the debugger step over
''' these members rather than into them.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_analyzers", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_analyzers
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Nothing until a value is assigned or deserialized, because no constructor or initializer
    ''' sets it.
    ''' </summary>
    Private ANA_factory_numberField As String
    
    ''' <summary>
    ''' Holds 0 until assigned, since Integer fields start at zero and nothing here initializes it.
    ''' </summary>
    Private ANA_id_analyzerField As Integer
    
    ''' <summary>
    ''' DataMemberAttribute has no Name argument, so the serialized element takes the property's own
    ''' name. Renaming the property therefore renames the element on the wire.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_factory_number() As String
        Get
            ' Returns the stored reference itself. Strings are immutable, so callers cannot change
            ' the held text through it.
            Return Me.ANA_factory_numberField
        End Get
        Set
            ' The comparison is by reference, not by text. Assigning a different string instance
            ' with identical characters still counts as a change, so the value is stored and the
            ' event fires. Assigning the same instance, or Nothing over Nothing, skips both steps.
            If (Object.ReferenceEquals(Me.ANA_factory_numberField, value) <> true) Then
                Me.ANA_factory_numberField = value
                ' The event is raised after the field already holds the new value, so a handler
                ' that reads the property sees the updated string.
                Me.RaisePropertyChanged("ANA_factory_number")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_id_analyzer() As Integer
        Get
            Return Me.ANA_id_analyzerField
        End Get
        Set
            ' Integer.Equals compares values. For example, setting 7 while the field holds 7 skips
            ' the store and the event, while setting 8 stores 8 and notifies once.
            If (Me.ANA_id_analyzerField.Equals(value) <> true) Then
                Me.ANA_id_analyzerField = value
                ' The string passed must match the property name exactly. Listeners use it to
                ' decide which member to re-read, so a misspelled name leaves bound views stale.
                Me.RaisePropertyChanged("ANA_id_analyzer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Implements the INotifyPropertyChanged event; handlers attached here receive this instance as
    ''' the sender.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Protected, so a derived class can raise the notification for its own members through this
    ''' same path.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' RaiseEvent does nothing when no handler is attached. On an unobserved instance a setter
        ' therefore just stores the value.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' GG_configuration carries an id, the strings CFG_section, CFG_variable and CFG_value, and a
''' user's USE_id_user and USE_login. Its setters follow the same compare, store, then notify
''' pattern as GG_analyzers.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_configuration", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_configuration
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Starts at 0, so an unset id is indistinguishable from an explicit 0 when sent.
    ''' </summary>
    Private CFG_id_configurationField As Integer
    
    Private CFG_sectionField As String
    
    Private CFG_valueField As String
    
    ''' <summary>
    ''' Stored independently of CFG_section and CFG_value; this class does not keep the three
    ''' strings in step.
    ''' </summary>
    Private CFG_variableField As String
    
    ''' <summary>
    ''' Together with USE_loginField, this is a separate copy of a user's identifiers. Nothing here
    ''' ties the two together, so changing one leaves the other as it was.
    ''' </summary>
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    ''' <summary>
    ''' No Order is given on any DataMember, so the serializer writes the elements in alphabetical
    ''' order. For this class that order equals the declaration order: CFG_id_configuration,
    ''' CFG_section, CFG_value, CFG_variable, USE_id_user, USE_login.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CFG_id_configuration() As Integer
        Get
            Return Me.CFG_id_configurationField
        End Get
        Set
            ' Equality is by value. Assigning the current id again raises nothing, which avoids
            ' redundant refreshes when a whole record is reloaded with the same id.
            If (Me.CFG_id_configurationField.Equals(value) <> true) Then
                Me.CFG_id_configurationField = value
                Me.RaisePropertyChanged("CFG_id_configuration")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CFG_section() As String
        Get
            Return Me.CFG_sectionField
        End Get
        Set
            ' Replacing a non-Nothing section with Nothing counts as a change and raises the
            ' event, so handlers must accept a Nothing value.
            If (Object.ReferenceEquals(Me.CFG_sectionField, value) <> true) Then
                Me.CFG_sectionField = value
                Me.RaisePropertyChanged("CFG_section")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CFG_value() As String
        Get
            Return Me.CFG_valueField
        End Get
        Set
            ' Any string is accepted, including an empty one; no format or length rule is applied
            ' to CFG_value here.
            If (Object.ReferenceEquals(Me.CFG_valueField, value) <> true) Then
                Me.CFG_valueField = value
                Me.RaisePropertyChanged("CFG_value")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CFG_variable() As String
        Get
            Return Me.CFG_variableField
        End Get
        Set
            ' A new instance holding the same text as the old one still fires the event, because
            ' only references are compared.
            If (Object.ReferenceEquals(Me.CFG_variableField, value) <> true) Then
                Me.CFG_variableField = value
                Me.RaisePropertyChanged("CFG_variable")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_id_user() As Integer
        Get
            Return Me.USE_id_userField
        End Get
        Set
            ' Changing USE_id_user leaves USE_login untouched, and the reverse also holds. Callers
            ' that need both to agree must set both.
            If (Me.USE_id_userField.Equals(value) <> true) Then
                Me.USE_id_userField = value
                Me.RaisePropertyChanged("USE_id_user")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_login() As String
        Get
            Return Me.USE_loginField
        End Get
        Set
            ' Setting USE_login raises only the USE_login notification; no other member is
            ' reported as changed.
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same event contract as the other record classes. The sender is the instance whose property
    ''' changed.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' GG_destinations pairs a message's MSG_id_message, MSG_subject and MSG_date with
''' USE_id_user_dest, USE_login and the string MSD_status. It reuses member names that GG_messages
''' also declares, but it is a separate contract. Values are not shared between the two types and
''' have to be copied across explicitly.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_destinations", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_destinations
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Held as free text; the setter accepts any string, so any set of allowed values is decided
    ''' outside this class.
    ''' </summary>
    Private MSD_statusField As String
    
    ''' <summary>
    ''' A Date that is never set keeps its default, midnight on January 1 of year 1. That value is
    ''' what gets serialized if nobody assigns it.
    ''' </summary>
    Private MSG_dateField As Date
    
    Private MSG_id_messageField As Integer
    
    Private MSG_subjectField As String
    
    ''' <summary>
    ''' Named with a _dest suffix, unlike the USE_id_user members of the other classes, so it
    ''' serializes as its own element name and does not map onto those.
    ''' </summary>
    Private USE_id_user_destField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSD_status() As String
        Get
            Return Me.MSD_statusField
        End Get
        Set
            If (Object.ReferenceEquals(Me.MSD_statusField, value) <> true) Then
                Me.MSD_statusField = value
                Me.RaisePropertyChanged("MSD_status")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_date() As Date
        Get
            Return Me.MSG_dateField
        End Get
        Set
            ' Date.Equals compares tick counts only. Assigning the same instant marked with a
            ' different Kind, local versus UTC, counts as no change and raises no event.
            If (Me.MSG_dateField.Equals(value) <> true) Then
                Me.MSG_dateField = value
                Me.RaisePropertyChanged("MSG_date")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_id_message() As Integer
        Get
            Return Me.MSG_id_messageField
        End Get
        Set
            ' Value comparison, as with the other Integer members. Re-assigning the current
            ' message id raises nothing.
            If (Me.MSG_id_messageField.Equals(value) <> true) Then
                Me.MSG_id_messageField = value
                Me.RaisePropertyChanged("MSG_id_message")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_subject() As String
        Get
            Return Me.MSG_subjectField
        End Get
        Set
            ' Replacing the subject with an equal but separately built string still raises
            ' MSG_subject once.
            If (Object.ReferenceEquals(Me.MSG_subjectField, value) <> true) Then
                Me.MSG_subjectField = value
                Me.RaisePropertyChanged("MSG_subject")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_id_user_dest() As Integer
        Get
            Return Me.USE_id_user_destField
        End Get
        Set
            ' USE_id_user_dest is set independently of USE_login; the setter does not check that
            ' the two refer to the same user.
            If (Me.USE_id_user_destField.Equals(value) <> true) Then
                Me.USE_id_user_destField = value
                Me.RaisePropertyChanged("USE_id_user_dest")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_login() As String
        Get
            Return Me.USE_loginField
        End Get
        Set
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raising through RaiseEvent means a class with no subscribers pays only for the equality
    ''' check and the field store.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' GG_logs holds one log record: LOG_id_log, LOG_date, the strings LOG_computer, LOG_method,
''' LOG_type and LOG_description, and USE_id_user with USE_login. The members serialize
''' alphabetically because none sets an Order, which puts the LOG_ members before the USE_ members.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_logs", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_logs
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private LOG_computerField As String
    
    ''' <summary>
    ''' Default is the minimum Date value until assigned, so an entry built locally without a date
    ''' serializes with that value.
    ''' </summary>
    Private LOG_dateField As Date
    
    Private LOG_descriptionField As String
    
    Private LOG_id_logField As Integer
    
    Private LOG_methodField As String
    
    Private LOG_typeField As String
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_computer() As String
        Get
            Return Me.LOG_computerField
        End Get
        Set
            ' Reference comparison applies here as well. Two equal strings read from separate
            ' sources are different instances and so are reported as a change.
            If (Object.ReferenceEquals(Me.LOG_computerField, value) <> true) Then
                Me.LOG_computerField = value
                Me.RaisePropertyChanged("LOG_computer")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_date() As Date
        Get
            Return Me.LOG_dateField
        End Get
        Set
            ' Only the tick count is compared. For example, 10:00 local and 10:00 UTC carry equal
            ' ticks and are treated as equal, so the second assignment is ignored.
            If (Me.LOG_dateField.Equals(value) <> true) Then
                Me.LOG_dateField = value
                Me.RaisePropertyChanged("LOG_date")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_description() As String
        Get
            Return Me.LOG_descriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.LOG_descriptionField, value) <> true) Then
                Me.LOG_descriptionField = value
                Me.RaisePropertyChanged("LOG_description")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_id_log() As Integer
        Get
            Return Me.LOG_id_logField
        End Get
        Set
            ' A log id of 0 is the unset default; setting 0 on a fresh instance raises nothing
            ' because the value does not change.
            If (Me.LOG_id_logField.Equals(value) <> true) Then
                Me.LOG_id_logField = value
                Me.RaisePropertyChanged("LOG_id_log")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_method() As String
        Get
            Return Me.LOG_methodField
        End Get
        Set
            ' Any text is accepted as LOG_method, including Nothing. Nothing is trimmed or
            ' checked.
            If (Object.ReferenceEquals(Me.LOG_methodField, value) <> true) Then
                Me.LOG_methodField = value
                Me.RaisePropertyChanged("LOG_method")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property LOG_type() As String
        Get
            Return Me.LOG_typeField
        End Get
        Set
            ' LOG_type is free text. This setter leaves any classification of entries to code that
            ' reads the value.
            If (Object.ReferenceEquals(Me.LOG_typeField, value) <> true) Then
                Me.LOG_typeField = value
                Me.RaisePropertyChanged("LOG_type")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_id_user() As Integer
        Get
            Return Me.USE_id_userField
        End Get
        Set
            ' Same user id pattern as GG_configuration. A handler listening for USE_id_user will
            ' not hear about USE_login changes.
            If (Me.USE_id_userField.Equals(value) <> true) Then
                Me.USE_id_userField = value
                Me.RaisePropertyChanged("USE_id_user")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_login() As String
        Get
            Return Me.USE_loginField
        End Get
        Set
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' With no attached handler the event is skipped, because RaiseEvent checks for subscribers
        ' before invoking.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' GG_messages carries MSG_id_message, MSG_date, MSG_subject, MSG_message, NewProperty and the
''' sender fields USE_id_user and USE_login. NewProperty is a data member like the rest, so it is
''' part of the contract and serializes in alphabetical position between MSG_subject and
''' USE_id_user.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_messages", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_messages
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Unset dates stay at the Date minimum, which a consumer cannot tell apart from a deliberately
    ''' stored minimum.
    ''' </summary>
    Private MSG_dateField As Date
    
    Private MSG_id_messageField As Integer
    
    ''' <summary>
    ''' Holds the message body as one string; no size limit is applied here.
    ''' </summary>
    Private MSG_messageField As String
    
    Private MSG_subjectField As String
    
    ''' <summary>
    ''' Backs NewProperty and starts as Nothing like the other string fields.
    ''' </summary>
    Private NewPropertyField As String
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_date() As Date
        Get
            Return Me.MSG_dateField
        End Get
        Set
            ' Equality ignores Date.Kind, as in the other Date setters, so only a change in ticks
            ' notifies.
            If (Me.MSG_dateField.Equals(value) <> true) Then
                Me.MSG_dateField = value
                Me.RaisePropertyChanged("MSG_date")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_id_message() As Integer
        Get
            Return Me.MSG_id_messageField
        End Get
        Set
            If (Me.MSG_id_messageField.Equals(value) <> true) Then
                Me.MSG_id_messageField = value
                Me.RaisePropertyChanged("MSG_id_message")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_message() As String
        Get
            Return Me.MSG_messageField
        End Get
        Set
            ' Reference comparison means that re-assigning a freshly loaded copy of an unchanged
            ' body still raises MSG_message.
            If (Object.ReferenceEquals(Me.MSG_messageField, value) <> true) Then
                Me.MSG_messageField = value
                Me.RaisePropertyChanged("MSG_message")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_subject() As String
        Get
            Return Me.MSG_subjectField
        End Get
        Set
            If (Object.ReferenceEquals(Me.MSG_subjectField, value) <> true) Then
                Me.MSG_subjectField = value
                Me.RaisePropertyChanged("MSG_subject")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property NewProperty() As String
        Get
            Return Me.NewPropertyField
        End Get
        Set
            ' Follows the same rule as the other string members: a different reference or a switch
            ' to or from Nothing notifies, while the same reference does not.
            If (Object.ReferenceEquals(Me.NewPropertyField, value) <> true) Then
                Me.NewPropertyField = value
                Me.RaisePropertyChanged("NewProperty")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_id_user() As Integer
        Get
            Return Me.USE_id_userField
        End Get
        Set
            If (Me.USE_id_userField.Equals(value) <> true) Then
                Me.USE_id_userField = value
                Me.RaisePropertyChanged("USE_id_user")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_login() As String
        Get
            Return Me.USE_loginField
        End Get
        Set
            ' The sender's login is stored as given; nothing here compares it with USE_id_user.
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' GG_patients holds PAT_id_patient, PAT_history_number, PAT_name and PAT_surname. Its four members
''' serialize alphabetically, which matches their declaration order.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_patients", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_patients
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' PAT_history_number is held as a string, so leading zeros and non-digit characters are kept
    ''' exactly as sent.
    ''' </summary>
    Private PAT_history_numberField As String
    
    Private PAT_id_patientField As Integer
    
    Private PAT_nameField As String
    
    Private PAT_surnameField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_history_number() As String
        Get
            Return Me.PAT_history_numberField
        End Get
        Set
            If (Object.ReferenceEquals(Me.PAT_history_numberField, value) <> true) Then
                Me.PAT_history_numberField = value
                Me.RaisePropertyChanged("PAT_history_number")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_id_patient() As Integer
        Get
            Return Me.PAT_id_patientField
        End Get
        Set
            ' Setting the same id twice raises once at most. For example, 0 → 12 notifies, and 12
            ' → 12 does not.
            If (Me.PAT_id_patientField.Equals(value) <> true) Then
                Me.PAT_id_patientField = value
                Me.RaisePropertyChanged("PAT_id_patient")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_name() As String
        Get
            Return Me.PAT_nameField
        End Get
        Set
            ' Name and surname are separate members, each notifying on its own; a view that shows
            ' both together must listen for both names.
            If (Object.ReferenceEquals(Me.PAT_nameField, value) <> true) Then
                Me.PAT_nameField = value
                Me.RaisePropertyChanged("PAT_name")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_surname() As String
        Get
            Return Me.PAT_surnameField
        End Get
        Set
            If (Object.ReferenceEquals(Me.PAT_surnameField, value) <> true) Then
                Me.PAT_surnameField = value
                Me.RaisePropertyChanged("PAT_surname")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class



''' <summary>
''' GG_results is the widest record. It combines analyzer, patient, section, service and test keys
''' and descriptions with the RES_ values of one result. Its RaisePropertyChanged copies the event
''' delegate before invoking it, unlike the earlier classes, which use RaiseEvent.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_results", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_results
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Duplicates the ANA_ members of GG_analyzers by name only. The two types do not share
    ''' storage, so a result keeps its own copy.
    ''' </summary>
    Private ANA_factory_numberField As String
    
    Private ANA_id_analyzerField As Integer
    
    Private PAT_history_numberField As String
    
    Private PAT_id_patientField As Integer
    
    Private RES_barcodeField As String
    
    Private RES_controlField As String
    
    ''' <summary>
    ''' RES_date and RES_hour are two separate Date fields. A change to either raises only that
    ''' member's name.
    ''' </summary>
    Private RES_dateField As Date
    
    ''' <summary>
    ''' Double field starting at 0.0 until assigned.
    ''' </summary>
    Private RES_deviationField As Double
    
    ''' <summary>
    ''' RES_high, RES_low and RES_result are separate Integers. No relation between them is enforced
    ''' by the setters.
    ''' </summary>
    Private RES_highField As Integer
    
    Private RES_hourField As Date
    
    Private RES_id_resultField As Integer
    
    Private RES_incidenceField As String
    
    Private RES_levelField As String
    
    Private RES_lowField As Integer
    
    Private RES_operatorField As String
    
    Private RES_reactiveField As String
    
    ''' <summary>
    ''' An Integer, so any fractional part must already have been dropped before the value is
    ''' assigned here.
    ''' </summary>
    Private RES_resultField As Integer
    
    Private RES_typeField As String
    
    Private SEC_descriptionField As String
    
    Private SEC_id_sectionField As Integer
    
    Private SER_descriptionField As String
    
    Private SER_id_serviceField As Integer
    
    Private TES_id_testField As Integer
    
    Private TES_nameField As String
    
    ''' <summary>
    ''' These members use the Global-qualified attribute name, which resolves to the same
    ''' DataMemberAttribute as the unqualified form used above.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_factory_number() As String
        Get
            Return Me.ANA_factory_numberField
        End Get
        Set
            ' Reference comparison, so a newly built string with the same factory number still
            ' counts as a change.
            If (Object.ReferenceEquals(Me.ANA_factory_numberField, value) <> true) Then
                Me.ANA_factory_numberField = value
                Me.RaisePropertyChanged("ANA_factory_number")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_id_analyzer() As Integer
        Get
            Return Me.ANA_id_analyzerField
        End Get
        Set
            If (Me.ANA_id_analyzerField.Equals(value) <> true) Then
                Me.ANA_id_analyzerField = value
                Me.RaisePropertyChanged("ANA_id_analyzer")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_history_number() As String
        Get
            Return Me.PAT_history_numberField
        End Get
        Set
            ' PAT_history_number here is independent of the one in GG_patients; changing a patient
            ' record does not update result records.
            If (Object.ReferenceEquals(Me.PAT_history_numberField, value) <> true) Then
                Me.PAT_history_numberField = value
                Me.RaisePropertyChanged("PAT_history_number")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property PAT_id_patient() As Integer
        Get
            Return Me.PAT_id_patientField
        End Get
        Set
            If (Me.PAT_id_patientField.Equals(value) <> true) Then
                Me.PAT_id_patientField = value
                Me.RaisePropertyChanged("PAT_id_patient")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_barcode() As String
        Get
            Return Me.RES_barcodeField
        End Get
        Set
            ' Any string is accepted as a barcode, including Nothing or an empty string.
            If (Object.ReferenceEquals(Me.RES_barcodeField, value) <> true) Then
                Me.RES_barcodeField = value
                Me.RaisePropertyChanged("RES_barcode")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_control() As String
        Get
            Return Me.RES_controlField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RES_controlField, value) <> true) Then
                Me.RES_controlField = value
                Me.RaisePropertyChanged("RES_control")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_date() As Date
        Get
            Return Me.RES_dateField
        End Get
        Set
            ' Ticks only, as in the other Date setters. Same instant, different Kind: no event.
            If (Me.RES_dateField.Equals(value) <> true) Then
                Me.RES_dateField = value
                Me.RaisePropertyChanged("RES_date")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_deviation() As Double
        Get
            Return Me.RES_deviationField
        End Get
        Set
            ' Double.Equals treats NaN as equal to NaN and 0.0 as equal to -0.0. For example,
            ' assigning NaN over NaN or -0.0 over 0.0 raises nothing, whereas assigning 0.5 over
            ' 0.0 notifies.
            If (Me.RES_deviationField.Equals(value) <> true) Then
                Me.RES_deviationField = value
                Me.RaisePropertyChanged("RES_deviation")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_high() As Integer
        Get
            Return Me.RES_highField
        End Get
        Set
            ' Re-assigning the current high value raises nothing.
            If (Me.RES_highField.Equals(value) <> true) Then
                Me.RES_highField = value
                Me.RaisePropertyChanged("RES_high")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_hour() As Date
        Get
            Return Me.RES_hourField
        End Get
        Set
            ' Compared by ticks like RES_date, so changing only the date part of this value still
            ' notifies if the ticks differ.
            If (Me.RES_hourField.Equals(value) <> true) Then
                Me.RES_hourField = value
                Me.RaisePropertyChanged("RES_hour")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_id_result() As Integer
        Get
            Return Me.RES_id_resultField
        End Get
        Set
            If (Me.RES_id_resultField.Equals(value) <> true) Then
                Me.RES_id_resultField = value
                Me.RaisePropertyChanged("RES_id_result")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_incidence() As String
        Get
            Return Me.RES_incidenceField
        End Get
        Set
            ' Free-text RES_incidence; switching between Nothing and an empty string counts as a
            ' change because the references differ.
            If (Object.ReferenceEquals(Me.RES_incidenceField, value) <> true) Then
                Me.RES_incidenceField = value
                Me.RaisePropertyChanged("RES_incidence")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_level() As String
        Get
            Return Me.RES_levelField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RES_levelField, value) <> true) Then
                Me.RES_levelField = value
                Me.RaisePropertyChanged("RES_level")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_low() As Integer
        Get
            Return Me.RES_lowField
        End Get
        Set
            ' Any Integer is accepted, including negative values; no lower bound is applied.
            If (Me.RES_lowField.Equals(value) <> true) Then
                Me.RES_lowField = value
                Me.RaisePropertyChanged("RES_low")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_operator() As String
        Get
            Return Me.RES_operatorField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RES_operatorField, value) <> true) Then
                Me.RES_operatorField = value
                Me.RaisePropertyChanged("RES_operator")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_reactive() As String
        Get
            Return Me.RES_reactiveField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RES_reactiveField, value) <> true) Then
                Me.RES_reactiveField = value
                Me.RaisePropertyChanged("RES_reactive")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_result() As Integer
        Get
            Return Me.RES_resultField
        End Get
        Set
            ' Value comparison, so only a different number notifies.
            If (Me.RES_resultField.Equals(value) <> true) Then
                Me.RES_resultField = value
                Me.RaisePropertyChanged("RES_result")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RES_type() As String
        Get
            Return Me.RES_typeField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RES_typeField, value) <> true) Then
                Me.RES_typeField = value
                Me.RaisePropertyChanged("RES_type")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SEC_description() As String
        Get
            Return Me.SEC_descriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.SEC_descriptionField, value) <> true) Then
                Me.SEC_descriptionField = value
                Me.RaisePropertyChanged("SEC_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SEC_id_section() As Integer
        Get
            Return Me.SEC_id_sectionField
        End Get
        Set
            If (Me.SEC_id_sectionField.Equals(value) <> true) Then
                Me.SEC_id_sectionField = value
                Me.RaisePropertyChanged("SEC_id_section")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SER_description() As String
        Get
            Return Me.SER_descriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.SER_descriptionField, value) <> true) Then
                Me.SER_descriptionField = value
                Me.RaisePropertyChanged("SER_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SER_id_service() As Integer
        Get
            Return Me.SER_id_serviceField
        End Get
        Set
            ' SER_id_service and SER_description are set independently, so a service id can change
            ' while its description keeps the old text.
            If (Me.SER_id_serviceField.Equals(value) <> true) Then
                Me.SER_id_serviceField = value
                Me.RaisePropertyChanged("SER_id_service")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property TES_id_test() As Integer
        Get
            Return Me.TES_id_testField
        End Get
        Set
            If (Me.TES_id_testField.Equals(value) <> true) Then
                Me.TES_id_testField = value
                Me.RaisePropertyChanged("TES_id_test")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property TES_name() As String
        Get
            Return Me.TES_nameField
        End Get
        Set
            If (Object.ReferenceEquals(Me.TES_nameField, value) <> true) Then
                Me.TES_nameField = value
                Me.RaisePropertyChanged("TES_name")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' PropertyChangedEvent is the hidden delegate field VB declares for the PropertyChanged
        ' event. Copying it to a local means the test and the call below use the same delegate
        ' even if handlers are added or removed in between.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        ' Not binds looser than Is, so this reads as "is not Nothing". When no handler is
        ' attached, nothing is invoked.
        If (Not (propertyChanged) Is Nothing) Then
            ' Invokes every attached handler through the combined delegate, in attachment order,
            ' with this instance as sender.
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' GG_sections is a two-member lookup record: SEC_id_section and SEC_description. GG_results
''' carries the same member names, but the values there are separate copies.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_sections", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_sections
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private SEC_descriptionField As String
    
    Private SEC_id_sectionField As Integer
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SEC_description() As String
        Get
            Return Me.SEC_descriptionField
        End Get
        Set
            ' A changed description raises SEC_description only; the id is not re-announced.
            If (Object.ReferenceEquals(Me.SEC_descriptionField, value) <> true) Then
                Me.SEC_descriptionField = value
                Me.RaisePropertyChanged("SEC_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SEC_id_section() As Integer
        Get
            Return Me.SEC_id_sectionField
        End Get
        Set
            If (Me.SEC_id_sectionField.Equals(value) <> true) Then
                Me.SEC_id_sectionField = value
                Me.RaisePropertyChanged("SEC_id_section")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' Local copy of the event delegate, for the same reason as in GG_results.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' GG_services pairs SER_id_service with SER_description and raises notifications through a local
''' copy of the event delegate.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_services", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_services
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private SER_descriptionField As String
    
    Private SER_id_serviceField As Integer
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SER_description() As String
        Get
            Return Me.SER_descriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.SER_descriptionField, value) <> true) Then
                Me.SER_descriptionField = value
                Me.RaisePropertyChanged("SER_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SER_id_service() As Integer
        Get
            Return Me.SER_id_serviceField
        End Get
        Set
            ' Re-assigning the current service id leaves the field alone and raises nothing.
            If (Me.SER_id_serviceField.Equals(value) <> true) Then
                Me.SER_id_serviceField = value
                Me.RaisePropertyChanged("SER_id_service")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' GG_tests holds a test's TES_id_test and TES_name together with UNI_id_units and UNI_description.
''' It carries the unit's values itself rather than referring to a GG_units instance.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_tests", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_tests
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private TES_id_testField As Integer
    
    Private TES_nameField As String
    
    ''' <summary>
    ''' A copy of the unit description; changing a GG_units record does not update it.
    ''' </summary>
    Private UNI_descriptionField As String
    
    Private UNI_id_unitsField As Integer
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property TES_id_test() As Integer
        Get
            Return Me.TES_id_testField
        End Get
        Set
            If (Me.TES_id_testField.Equals(value) <> true) Then
                Me.TES_id_testField = value
                Me.RaisePropertyChanged("TES_id_test")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property TES_name() As String
        Get
            Return Me.TES_nameField
        End Get
        Set
            ' Reference comparison; a reloaded name with equal text still notifies.
            If (Object.ReferenceEquals(Me.TES_nameField, value) <> true) Then
                Me.TES_nameField = value
                Me.RaisePropertyChanged("TES_name")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property UNI_description() As String
        Get
            Return Me.UNI_descriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.UNI_descriptionField, value) <> true) Then
                Me.UNI_descriptionField = value
                Me.RaisePropertyChanged("UNI_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property UNI_id_units() As Integer
        Get
            Return Me.UNI_id_unitsField
        End Get
        Set
            ' UNI_id_units can be set without touching UNI_description, so the two can go out of
            ' step unless the caller sets both.
            If (Me.UNI_id_unitsField.Equals(value) <> true) Then
                Me.UNI_id_unitsField = value
                Me.RaisePropertyChanged("UNI_id_units")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' GG_units is a two-member record, UNI_id_units and UNI_description, with the delegate-copy style
''' of notification.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_units", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_units
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private UNI_descriptionField As String
    
    Private UNI_id_unitsField As Integer
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property UNI_description() As String
        Get
            Return Me.UNI_descriptionField
        End Get
        Set
            ' Nothing over a non-Nothing description is a change and raises UNI_description.
            If (Object.ReferenceEquals(Me.UNI_descriptionField, value) <> true) Then
                Me.UNI_descriptionField = value
                Me.RaisePropertyChanged("UNI_description")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property UNI_id_units() As Integer
        Get
            Return Me.UNI_id_unitsField
        End Get
        Set
            If (Me.UNI_id_unitsField.Equals(value) <> true) Then
                Me.UNI_id_unitsField = value
                Me.RaisePropertyChanged("UNI_id_units")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' GG_users holds an account's USE_id_user, USE_login, USE_name, USE_password, USE_type, the
''' Integer USE_active and the byte array USE_logo. All seven are data members, so each one, the
''' password string included, is written whenever an instance is serialized.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_users", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_users
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' USE_active is an Integer, so it can hold any number, not just two states.
    ''' </summary>
    Private USE_activeField As Integer
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    ''' <summary>
    ''' Holds the caller's array itself. Neither the setter nor the getter copies it.
    ''' </summary>
    Private USE_logoField() As Byte
    
    Private USE_nameField As String
    
    Private USE_passwordField As String
    
    Private USE_typeField As String
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_active() As Integer
        Get
            Return Me.USE_activeField
        End Get
        Set
            ' Any Integer is stored; for example, 2 over 1 notifies, and 1 over 1 does not.
            If (Me.USE_activeField.Equals(value) <> true) Then
                Me.USE_activeField = value
                Me.RaisePropertyChanged("USE_active")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_id_user() As Integer
        Get
            Return Me.USE_id_userField
        End Get
        Set
            If (Me.USE_id_userField.Equals(value) <> true) Then
                Me.USE_id_userField = value
                Me.RaisePropertyChanged("USE_id_user")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_login() As String
        Get
            Return Me.USE_loginField
        End Get
        Set
            ' Reference comparison on the login, as in the other classes. Equal text in a new
            ' instance notifies.
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_logo() As Byte()
        Get
            ' Returns the stored array. Writing into its elements changes this object's logo
            ' without raising any event, because no setter runs.
            Return Me.USE_logoField
        End Get
        Set
            ' Arrays are compared by reference. A new array with identical bytes counts as a
            ' change and raises USE_logo, while the same array, even after in-place edits, does
            ' not.
            If (Object.ReferenceEquals(Me.USE_logoField, value) <> true) Then
                Me.USE_logoField = value
                Me.RaisePropertyChanged("USE_logo")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_name() As String
        Get
            Return Me.USE_nameField
        End Get
        Set
            If (Object.ReferenceEquals(Me.USE_nameField, value) <> true) Then
                Me.USE_nameField = value
                Me.RaisePropertyChanged("USE_name")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_password() As String
        Get
            Return Me.USE_passwordField
        End Get
        Set
            ' Stored exactly as given; the setter neither transforms nor validates the text.
            If (Object.ReferenceEquals(Me.USE_passwordField, value) <> true) Then
                Me.USE_passwordField = value
                Me.RaisePropertyChanged("USE_password")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_type() As String
        Get
            Return Me.USE_typeField
        End Get
        Set
            ' USE_type is free text; the setter accepts any value.
            If (Object.ReferenceEquals(Me.USE_typeField, value) <> true) Then
                Me.USE_typeField = value
                Me.RaisePropertyChanged("USE_type")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' Same local-copy pattern as the other delegate-copying classes, so the Nothing test and
        ' the invocation use the same delegate.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' ExecuteSQLCompletedEventArgs carries an asynchronous call's outcome. Its base class holds the
''' error, the cancelled flag and the caller's user state, and Result exposes the first returned
''' value as an Integer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ExecuteSQLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array passed to the constructor as is; it is not copied, so later changes to that
    ''' array show through Result.
    ''' </summary>
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base constructor stores the exception, cancelled flag and user state, which
        ' RaiseExceptionIfNecessary reads before any result is returned.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            ' Throws a TargetInvocationException wrapping Error when an error was recorded.
            ' Otherwise it throws InvalidOperationException when the call was cancelled. Only when
            ' neither applies does the next line run.
            Me.RaiseExceptionIfNecessary
            ' Element 0 is the returned value. CType converts it the Visual Basic way: a boxed 42
            ' gives 42, and Nothing gives 0. An empty array throws IndexOutOfRangeException, and a
            ' value that cannot be converted throws InvalidCastException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

''' <summary>
''' GetSQLCompletedEventArgs has the same shape as ExecuteSQLCompletedEventArgs but exposes its
''' first result as a String.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetSQLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Must run before the cast so that a failed or cancelled call reports its error
            ' instead of a meaningless value.
            Me.RaiseExceptionIfNecessary
            ' Nothing stays Nothing under this conversion. A non-string value is converted with
            ' Visual Basic rules; for example, a boxed 42 becomes "42".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' GetAnalyzersCompletedEventArgs exposes its first result as a List of GG_analyzers records.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetAnalyzersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_analyzers)
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast does not copy the list; Result hands back the same list object on every
            ' read. If element 0 is Nothing, Result is Nothing rather than an empty list, so
            ' callers must test for it before iterating.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_analyzers))
        End Get
    End Property
End Class

''' <summary>
''' GetConfigurationsCompletedEventArgs returns a List of GG_configuration from its first result
''' after the usual error and cancellation check.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetConfigurationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_configuration)
        Get
            Me.RaiseExceptionIfNecessary
            ' An element of another type makes this cast throw InvalidCastException rather than
            ' return an empty list.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_configuration))
        End Get
    End Property
End Class

''' <summary>
''' GetDestinationsCompletedEventArgs exposes its result as a List of GG_destinations.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetDestinationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_destinations)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_destinations))
        End Get
    End Property
End Class

''' <summary>
''' GetLogsCompletedEventArgs exposes its result as a List of GG_logs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetLogsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_logs)
        Get
            ' When the call was cancelled this throws even though a results array may be present,
            ' so the list is unreachable after cancellation.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_logs))
        End Get
    End Property
End Class

''' <summary>
''' GetMessagesCompletedEventArgs exposes its result as a List of GG_messages.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetMessagesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_messages)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_messages))
        End Get
    End Property
End Class

''' <summary>
''' GetPatientsCompletedEventArgs exposes its result as a List of GG_patients.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetPatientsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_patients)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_patients))
        End Get
    End Property
End Class

''' <summary>
''' GetResultsCompletedEventArgs exposes its result as a List of GG_results, the widest record type
''' here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetResultsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_results)
        Get
            Me.RaiseExceptionIfNecessary
            ' Each read returns the same list reference, so edits to the list or its items are
            ' seen by every later reader of Result.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_results))
        End Get
    End Property
End Class

''' <summary>
''' GetSectionsCompletedEventArgs exposes its result as a List of GG_sections.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetSectionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_sections)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_sections))
        End Get
    End Property
End Class



''' <summary>
''' GetServicesCompletedEventArgs exposes its result as a List of GG_services. The order of its two
''' attributes differs from most neighbours, which has no effect on behaviour.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetServicesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_services)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_services))
        End Get
    End Property
End Class

''' <summary>
''' GetTestsCompletedEventArgs exposes its result as a List of GG_tests.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetTestsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_tests)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_tests))
        End Get
    End Property
End Class

''' <summary>
''' GetUnitsCompletedEventArgs exposes its result as a List of GG_units.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetUnitsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_units)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_units))
        End Get
    End Property
End Class

''' <summary>
''' GetUsersCompletedEventArgs exposes its result as a List of GG_users. Each item carries its logo
''' array and password string as deserialized.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_users)
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_users))
        End Get
    End Property
End Class

''' <summary>
''' InsertUserLogoCompletedEventArgs exposes its first result as an Integer, converted the same way
''' as in ExecuteSQLCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class InsertUserLogoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element converts to 0, so a missing value and a returned 0 look the same
            ' to the caller.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class
