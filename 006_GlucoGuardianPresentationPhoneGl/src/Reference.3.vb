Option Strict On
Option Explicit On



''' <summary>
''' Carries the service list back to the completed-event handler. Result is valid only when the
''' call succeeded.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetServicesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The array is kept as passed, not copied. Only element 0 is read, so the array must hold
    ''' the service's return value first.
    ''' </summary>
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of GG_services)
        Get
            ' Checked before results(0) is read, so a failed or cancelled call throws its own
            ' error (a TargetInvocationException around Error, or an InvalidOperationException
            ' if cancelled) instead of a null or index error from results.
            Me.RaiseExceptionIfNecessary
            ' If the slot holds something other than a list of GG_services, the cast throws
            ' InvalidCastException. Nothing comes back as Nothing.
            Return CType(Me.results(0),System.Collections.Generic.List(Of GG_services))
        End Get
    End Property
End Class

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
            ' The service's return value is unboxed from the first slot. If that slot is
            ' Nothing, CType gives 0, so 0 cannot be told apart from a missing value.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class
