Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization
Imports System.ServiceModel



''' <summary>
''' Data contract for one result row as the service sends it. The serializer maps an incoming
''' element to this class only when both the Name and the Namespace here match. If either
''' changes on one side only, the element is no longer recognized as a GG_results.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_results", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_results
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Fields missing from an incoming message keep their defaults: 0 for Integer and Double,
    ''' Nothing for String, and Date.MinValue for Date. A received 0 therefore cannot be told
    ''' apart from a value the service never sent.
    ''' </summary>
    Private ANA_factory_numberField As String
    
    Private ANA_id_analyzerField As Integer
    
    Private PAT_history_numberField As String
    
    Private PAT_id_patientField As Integer
    
    Private RES_barcodeField As String
    
    Private RES_controlField As String
    
    Private RES_dateField As Date
    
    Private RES_deviationField As Double
    
    Private RES_highField As Integer
    
    Private RES_hourField As Date
    
    Private RES_id_resultField As Integer
    
    Private RES_incidenceField As String
    
    Private RES_levelField As String
    
    Private RES_lowField As Integer
    
    Private RES_operatorField As String
    
    Private RES_reactiveField As String
    
    Private RES_resultField As Integer
    
    Private RES_typeField As String
    
    Private SEC_descriptionField As String
    
    Private SEC_id_sectionField As Integer
    
    Private SER_descriptionField As String
    
    Private SER_id_serviceField As Integer
    
    Private TES_id_testField As Integer
    
    Private TES_nameField As String
    
    ''' <summary>
    ''' No Name is given, so each member's wire name is the property name, and renaming a
    ''' property changes the contract. No Order is given either, so the serializer expects
    ''' members in ordinal alphabetical order. That is why the properties run from ANA_ to TES_,
    ''' and a new member has to fit that order on both sides.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ANA_factory_number() As String
        Get
            Return Me.ANA_factory_numberField
        End Get
        Set
            ' Strings are compared by reference, not by content. A different instance with the
            ' same text is still stored and still raises PropertyChanged. The same instance
            ' again, or Nothing over Nothing, is ignored.
            If (Object.ReferenceEquals(Me.ANA_factory_numberField, value) <> true) Then
                Me.ANA_factory_numberField = value
                ' This name must match the property name exactly. With a misspelt name the
                ' field still updates, but bindings listening for this property never refresh.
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
            ' Value types go through Equals, so only a real change raises the event. Setting 5
            ' over 5 does nothing.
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
            ' Date.Equals compares ticks and ignores Kind. A value that differs only in Kind
            ' (local versus UTC with the same ticks) counts as no change. The old value keeps
            ' its old Kind and no event fires.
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
            ' Double.Equals treats NaN as equal to NaN and 0.0 as equal to -0.0. NaN over NaN
            ' raises nothing, and -0.0 over 0.0 is neither stored nor raised.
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
            ' The same Kind rule as RES_date applies here. Only a change in ticks is stored
            ' and raised.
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
    
    ''' <summary>
    ''' VB keeps the handlers of this event in the hidden field PropertyChangedEvent, which
    ''' RaisePropertyChanged reads. The serializer fills a new object through these setters
    ''' before anyone can attach a handler, so reading a message raises no notifications.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Protected, so a subclass can raise notifications for values it works out itself.
    ''' propertyName is not checked against the real properties, and Nothing is passed on as
    ''' given.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' The handler list is read once into a local. If a handler is removed on another
        ' thread between the test and the call, the field may become Nothing, but this call
        ' still uses the list it already holds.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            ' Handlers run synchronously on whichever thread ran the setter. A bound property
            ' set off the UI thread raises its event on that thread. If a handler throws, the
            ' exception leaves the setter after the field has already changed.
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Section lookup row. It repeats the two SEC_ members of GG_results under the same names, but
''' it is a separate contract, so a change to one is not carried to the other. Setters and
''' notification follow the same rules as GG_results.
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
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Service lookup row. It repeats the SER_ members of GG_results as a separate contract, and
''' the same equality and notification rules apply.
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
''' Test row carrying its unit. The UNI_ members repeat GG_units and the TES_ members repeat
''' GG_results; each copy is its own contract and must be kept in step by hand.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_tests", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_tests
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private TES_id_testField As Integer
    
    Private TES_nameField As String
    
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
''' Unit lookup row, the same two UNI_ members that GG_tests carries.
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
''' User row. Integer and String members follow the same setter rules as GG_results. USE_logo is
''' a byte array and behaves differently, as noted at its setter.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="GG_users", [Namespace]:="http://schemas.datacontract.org/2004/07/GlucoGuardian.Business.Logic.Objects")>  _
Public Class GG_users
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private USE_activeField As Integer
    
    Private USE_id_userField As Integer
    
    Private USE_loginField As String
    
    ''' <summary>
    ''' The array is held by reference. Whoever assigned it and this object share the same
    ''' bytes.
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
            If (Object.ReferenceEquals(Me.USE_loginField, value) <> true) Then
                Me.USE_loginField = value
                Me.RaisePropertyChanged("USE_login")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property USE_logo() As Byte()
        Get
            Return Me.USE_logoField
        End Get
        Set
            ' The array is compared by reference only. Changing bytes inside the current array
            ' raises nothing; assign a new array to notify. A new array with identical bytes
            ' does raise the event.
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
            If (Object.ReferenceEquals(Me.USE_typeField, value) <> true) Then
                Me.USE_typeField = value
                Me.RaisePropertyChanged("USE_type")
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
''' Carries the outcome of the asynchronous ExecuteSQL call to its completed handler. Result
''' holds a single Integer taken from the first slot of the results array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ExecuteSQLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The results array is stored as given, not copied. The return value is expected at index
    ''' 0.
    ''' </summary>
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            ' Result throws instead of returning when the call did not succeed. A failure
            ' comes out as a TargetInvocationException whose inner exception is Error, and a
            ' cancelled call as an InvalidOperationException. Handlers should check Error and
            ' Cancelled before reading Result.
            Me.RaiseExceptionIfNecessary
            ' CType from Object to Integer turns Nothing into 0, so a missing value reads as
            ' 0. An empty results array throws IndexOutOfRangeException here instead.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

''' <summary>
''' This class and the Get...CompletedEventArgs classes below follow the pattern of
''' ExecuteSQLCompletedEventArgs: the array is stored uncopied, Result throws on failure or
''' cancellation, and the value is read from index 0.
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
            Me.RaiseExceptionIfNecessary
            ' Unlike the Integer case, Nothing stays Nothing here. A handler must allow for a
            ' null string.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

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
            ' The list is returned as stored, so every read gives the same list object, and
            ' changes to it show in later reads. Nothing at index 0 comes back as Nothing, not
            ' as an empty list.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_analyzers))
        End Get
    End Property
End Class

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
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_configuration))
        End Get
    End Property
End Class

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
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_logs))
        End Get
    End Property
End Class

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
            ' Each GG_results in this list raises its own PropertyChanged, but the List itself
            ' sends no notice when items are added or removed. A bound list needs a new
            ' assignment to refresh.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_results))
        End Get
    End Property
End Class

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
