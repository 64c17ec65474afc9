' Compile-only stand-in for Telerik's data library, which can't be had here: just the types and
' members that the desktop program (004) uses.
Imports System.ComponentModel
Imports System.Windows.Data

Namespace Telerik.Windows.Data

    ''' <summary>A view over a list, as WPF's ListCollectionView gives it.</summary>
    Public Class QueryableCollectionView
        Inherits ListCollectionView
        Public Sub New(source As IList)
            MyBase.New(source)
        End Sub
    End Class

    Public Enum FilterOperator
        IsEqualTo
        IsNotEqualTo
        IsLessThanOrEqualTo
        IsGreaterThanOrEqualTo
    End Enum

    Public Enum FilterCompositionLogicalOperator
        [And]
        [Or]
    End Enum

    Public Interface IFilterDescriptor
    End Interface

    Public Class FilterDescriptor
        Implements IFilterDescriptor
        Public Property Member As String
        Public Property [Operator] As FilterOperator
        Public Property Value As Object

        Public Sub New(member As String, [operator] As FilterOperator, value As Object)
            Me.Member = member
            Me.Operator = [operator]
            Me.Value = value
        End Sub
    End Class

    Public Class CompositeFilterDescriptor
        Implements IFilterDescriptor
        Public Property LogicalOperator As FilterCompositionLogicalOperator
        Public ReadOnly Property FilterDescriptors As New Collections.ObjectModel.Collection(Of IFilterDescriptor)
    End Class

    Public Class SortDescriptor
        Public Property Member As String
        Public Property SortDirection As ListSortDirection
    End Class

End Namespace
