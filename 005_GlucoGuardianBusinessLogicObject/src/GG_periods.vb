' Describes a named period of the day, bounded by start and end hour strings, with an id and a
' tick count. The name and both hour setters call NotifyPropertyChanged, which raises
' PropertyChanged so listeners such as data bindings see the new value. The id and tick count are
' plain auto-properties and change without any notification.
Imports System.ComponentModel

Public Class GG_periods
    Implements INotifyPropertyChanged

    Public Property PER_id_period As Int32
    Private _PER_name As String
    Public Property PER_name() As String
        Get
            Return _PER_name
        End Get
        Set(ByVal value As String)
            _PER_name = value
            ' Raised after the field is assigned, so handlers that read PER_name get the new
            ' value; it fires even when the value is unchanged.
            NotifyPropertyChanged("PER_name")
        End Set
    End Property

    Private _PER_start_hour As String
    Public Property PER_start_hour() As String
        Get
            Return _PER_start_hour
        End Get
        Set(ByVal value As String)
            _PER_start_hour = value
            NotifyPropertyChanged("PER_start_hour")
        End Set
    End Property

    ''' <summary>
    ''' Setting PER_ticks raises no PropertyChanged, unlike the name and hour properties.
    ''' </summary>
    Public Property PER_ticks As Int64


    Private _PER_end_hour As String
    Public Property PER_end_hour() As String
        Get
            Return _PER_end_hour
        End Get
        Set(ByVal value As String)
            _PER_end_hour = value
            NotifyPropertyChanged("PER_end_hour")
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Public, so outside code can raise a change for any name; if nothing has subscribed,
    ''' RaiseEvent does nothing.
    ''' </summary>
    Public Sub NotifyPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class
