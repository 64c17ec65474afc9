' Describes a value range for one test, with a minimum, a maximum and a color string, identified
' by a range id and the test's id and name. Setting the minimum, maximum or color raises
' PropertyChanged through NotifyPropertyChanged. The ids and the test name are auto-properties and
' change silently.
Imports System.ComponentModel

Public Class GG_ranges
    Implements INotifyPropertyChanged

    Public Property RAN_id_range As Int32
    Public Property TES_id_test As Int32
    Public Property TES_name As String

    Private _RAN_min As Int32
    Public Property RAN_min As Int32
        Get
            Return _RAN_min
        End Get
        Set(value As Int32)
            _RAN_min = value
            NotifyPropertyChanged("RAN_min")
        End Set
    End Property

    ''' <summary>
    ''' The maximum is stored as Single but read and written as Int32; a Single holds whole numbers
    ''' exactly only up to 16,777,216, so 16,777,217 set here reads back as 16,777,216.
    ''' </summary>
    Private _RAN_max As Single
    Public Property RAN_max As Int32
        Get
            ' The setter takes only Int32 values, so the stored Single never has a fractional part
            ' for CInt to round.
            Return CInt(_RAN_max)
        End Get
        Set(value As Int32)
            _RAN_max = value
            NotifyPropertyChanged("RAN_max")
        End Set
    End Property

    Private _RAN_color As String
    Public Property RAN_color As String
        Get
            Return _RAN_color
        End Get
        Set(value As String)
            _RAN_color = value
            NotifyPropertyChanged("RAN_color")
        End Set
    End Property


    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Used by the three notifying setters; each passes its property name as a string, which must
    ''' match the property's real name for bindings to update.
    ''' </summary>
    Public Sub NotifyPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class
