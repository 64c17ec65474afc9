Imports System.Runtime.Serialization


''' <summary>
''' Data contract for an analyzer record. Name and Namespace must equal those the service uses
''' for its type, or the serializer will not match the incoming XML to this class. The namespace
''' is one string split across two lines. DebuggerStepThrough makes the debugger step over these
''' accessors.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_analyzers", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_analyzers
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' DataMember does not set IsRequired, so a member missing from a reply keeps its default:
    ''' Nothing for strings, 0 for Integer, Date.MinValue for Date.
    ''' </summary>
    Private ANA_factory_numberField As String
    
    Private ANA_id_analyzerField As Integer
    
    ''' <summary>
    ''' With no Name on the attribute, the element name is the property name, so renaming the
    ''' property changes the contract. Without Order, the serializer writes members in
    ''' alphabetical order of name.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_factory_number() As String
        Get
            Return Me.ANA_factory_numberField
        End Get
        Set
            ' ReferenceEquals compares instances, not text. Assigning another String instance
            ' with the same characters still stores it and raises PropertyChanged. Assigning
            ' Nothing over Nothing raises nothing.
            If (Object.ReferenceEquals(Me.ANA_factory_numberField, value) <> true) Then
                Me.ANA_factory_numberField = value
                Me.RaisePropertyChanged("ANA_factory_number")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The serializer fills this object through these setters, so each one runs during
    ''' deserialization. No handler can be attached yet at that point, so loaded values are
    ''' never announced as changes.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_id_analyzer() As Integer
        Get
            Return Me.ANA_id_analyzerField
        End Get
        Set
            ' Equals on an Integer compares values, so writing the current value stores
            ' nothing and raises no event. On a fresh object, setting 0 is such a no-op.
            If (Me.ANA_id_analyzerField.Equals(value) <> true) Then
                Me.ANA_id_analyzerField = value
                Me.RaisePropertyChanged("ANA_id_analyzer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Only changes made through the property setters reach listeners. Writing a backing field
    ''' directly skips notification.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so no Nothing check is needed.
    ''' Every setter calls this after writing its field, so handlers that read the property see
    ''' the new value.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Configuration record. The same name and namespace rules apply as for GG_analyzers. The class
''' does not implement IExtensibleDataObject, so elements from the service with no matching
''' member here are dropped and are not sent back.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_configuration", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_configuration
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private CFG_id_configurationField As Integer
    
    Private CFG_sectionField As String
    
    Private CFG_valueField As String
    
    Private CFG_variableField As String
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CFG_id_configuration() As Integer
        Get
            Return Me.CFG_id_configurationField
        End Get
        Set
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
            ' The reference comparison means re-reading a section from the service always
            ' raises an event, even when the text is unchanged.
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
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Message-recipient record. The contract name and namespace must match the service. Unknown
''' incoming elements are discarded, as with the other records.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_destinations", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_destinations
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private MSD_statusField As String
    
    Private MSG_dateField As Date
    
    Private MSG_id_messageField As Integer
    
    Private MSG_subjectField As String
    
    Private USE_id_user_destField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSD_status() As String
        Get
            Return Me.MSD_statusField
        End Get
        Set
            ' As with every String setter here, the test is on the instance, not on the text.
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
            ' Date.Equals compares ticks only and ignores Kind. A value that differs only in
            ' Kind (Utc versus Local with the same ticks) is neither stored nor announced, so
            ' the old Kind is kept.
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
            ' An unchanged id raises no event. Code that relies on PropertyChanged to detect a
            ' reload will not see it for equal ids.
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
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Log record. The contract name and namespace must match the service. An element missing from
''' a reply leaves the property at its default.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_logs", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_logs
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private LOG_computerField As String
    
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
            ' As in GG_destinations.MSG_date, a change in Kind alone is dropped, because
            ' Date.Equals ignores Kind.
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
            ' A description rebuilt into a new String with the same text still counts as a
            ' change.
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
            ' Integer value comparison: setting the same user id twice raises one event at
            ' most.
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
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Message record. The contract name and namespace must match the service. Each DataMember
''' below, NewProperty included, is part of the wire format.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_messages", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_messages
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private MSG_dateField As Date
    
    Private MSG_id_messageField As Integer
    
    Private MSG_messageField As String
    
    Private MSG_subjectField As String
    
    Private NewPropertyField As String
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property MSG_date() As Date
        Get
            Return Me.MSG_dateField
        End Get
        Set
            ' Ticks-only comparison, as in the other Date setters: a Kind-only change is lost.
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
    
    ''' <summary>
    ''' NewProperty is sent and received like any other member under this exact element name.
    ''' Renaming it changes what the service sees.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property NewProperty() As String
        Get
            Return Me.NewPropertyField
        End Get
        Set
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
''' Patient record. The contract name and namespace must match the service. The string members
''' start as Nothing until set or received.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_patients", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Obje"& _ 
    "cts")>  _
Public Class GG_patients
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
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
            ' A default patient id of 0 is indistinguishable from a received 0, because both
            ' are plain Integer values.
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
            ' The name and surname setters store any instance, including Nothing. No length or
            ' content check happens here.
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
