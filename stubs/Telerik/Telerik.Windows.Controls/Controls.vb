' Compile-only stand-in for Telerik's WPF controls, which can't be had here: just the types and
' members that the desktop program (004) uses. Each control derives from the WPF control it stands
' for; members hold their values and nothing imitates Telerik.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Data
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls")>
<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls.TransitionEffects")>

Namespace Telerik.Windows.Controls

    Public Class Theme
    End Class

    Public Class Office_SilverTheme
        Inherits Theme
    End Class

    Public NotInheritable Class StyleManager
        Public Shared Property ApplicationTheme As Theme
    End Class

    Public Class RadTransitionControl
        Inherits ContentControl
        Public Property Duration As TimeSpan
        Public Property Transition As TransitionEffects.TransitionProvider
    End Class

    ''' <summary>Alert shows the text in WPF's message box.</summary>
    Public Class RadWindow
        Inherits Window
        Public Shared Sub Alert(content As Object)
            MessageBox.Show(Convert.ToString(content))
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
    End Class

    Public Class RadTabControl
        Inherits TabControl
    End Class

    Public Class RadTabItem
        Inherits TabItem
    End Class

    Public Enum OptionListType
        None
        CheckList
        OptionList
    End Enum

    Public Class RadTreeView
        Inherits TreeView
        Public Property IsOptionElementsEnabled As Boolean
        Public Property ItemsOptionListType As OptionListType
        Public ReadOnly Property CheckedItems As New ObservableCollection(Of Object)
    End Class

    Public Enum GridViewRowDetailsVisibilityMode
        Collapsed
        Visible
        VisibleWhenSelected
    End Enum

    Public Class RadGridView
        Inherits MultiSelector
        Public ReadOnly Property Columns As New ObservableCollection(Of GridViewColumn)
        Public Property AutoGenerateColumns As Boolean = True
        Public Property IsReadOnly As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property RowDetailsTemplate As DataTemplate
        Public Property RowDetailsVisibilityMode As GridViewRowDetailsVisibilityMode
    End Class

    Public Class GridViewColumn
        Inherits FrameworkContentElement
        Public Property Header As Object
        Public Property UniqueName As String
        Public Property Width As GridLength
        Public Property IsReadOnly As Boolean
        Public Property CellTemplate As DataTemplate
    End Class

    Public Class GridViewDataColumn
        Inherits GridViewColumn
        Public Property DataMemberBinding As Binding
    End Class

End Namespace

Namespace Telerik.Windows.Controls.TransitionEffects

    Public MustInherit Class TransitionProvider
    End Class

    Public Class SlideAndZoomTransition
        Inherits TransitionProvider
    End Class

End Namespace
