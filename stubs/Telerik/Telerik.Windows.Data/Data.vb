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

    Public Class SortDescriptor
        Public Property Member As String
        Public Property SortDirection As ListSortDirection
    End Class

End Namespace
