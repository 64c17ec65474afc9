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
<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls.GridView")>
<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls.Data.DataForm")>

Namespace Telerik.Windows.Controls

    Public Class Theme
    End Class

    Public Class Office_SilverTheme
        Inherits Theme
    End Class

    Public Class Office_BlackTheme
        Inherits Theme
    End Class

    Public Class Office_BlueTheme
        Inherits Theme
    End Class

    Public Class SummerTheme
        Inherits Theme
    End Class

    Public Class VistaTheme
        Inherits Theme
    End Class

    Public Class Windows7Theme
        Inherits Theme
    End Class

    Public Class TransparentTheme
        Inherits Theme
    End Class

    Public Class Expression_DarkTheme
        Inherits Theme
    End Class

    Public Class MetroTheme
        Inherits Theme
    End Class

    Public NotInheritable Class StyleManager
        ''' <summary>
        ''' Setting this only stores the theme; in Telerik it becomes the theme its controls use by
        ''' default.
        ''' </summary>
        Public Shared Property ApplicationTheme As Theme
        Public Shared ReadOnly ThemeProperty As DependencyProperty = DependencyProperty.RegisterAttached("Theme", GetType(Theme), GetType(StyleManager))
        Public Shared Sub SetTheme(element As DependencyObject, value As Theme)
            element.SetValue(ThemeProperty, value)
        End Sub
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
            ' Shows a blocking WPF message box with the content's text, unlike Telerik, which
            ' opens its own themed alert window.
            MessageBox.Show(Convert.ToString(content))
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
    End Class

    Public Class RadComboBox
        Inherits ComboBox
    End Class

    Public Class RadColorPicker
        Inherits Control
        Public Shared ReadOnly SelectedColorProperty As DependencyProperty = DependencyProperty.Register("SelectedColor", GetType(Media.Color), GetType(RadColorPicker),
            New PropertyMetadata(Media.Colors.Black, Sub(d, e) CType(d, RadColorPicker).RaiseEvent_SelectedColorChanged()))
        Public Property SelectedColor As Media.Color
            Get
                Return CType(GetValue(SelectedColorProperty), Media.Color)
            End Get
            Set(value As Media.Color)
                SetValue(SelectedColorProperty, value)
            End Set
        End Property
        Public Event SelectedColorChanged As EventHandler
        ''' <summary>
        ''' Never raised in this stub, which has no drop-down; Telerik raises DropDownClosed when
        ''' the picker's drop-down closes, and the same holds for RadTimePicker and RadDatePicker
        ''' here.
        ''' </summary>
        Public Event DropDownClosed As EventHandler
        Private Sub RaiseEvent_SelectedColorChanged()
            RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RadTimePicker
        Inherits Control
        Public Shared ReadOnly SelectedTimeProperty As DependencyProperty = DependencyProperty.Register("SelectedTime", GetType(TimeSpan?), GetType(RadTimePicker))
        Public Property SelectedTime As TimeSpan?
            Get
                Return CType(GetValue(SelectedTimeProperty), TimeSpan?)
            End Get
            Set(value As TimeSpan?)
                SetValue(SelectedTimeProperty, value)
            End Set
        End Property
        Public Event DropDownClosed As EventHandler
    End Class

    Public Class RadDatePicker
        Inherits DatePicker
        Public Event DropDownClosed As RoutedEventHandler
    End Class

    Public Class SelectionChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Setting SelectedItem raises SelectionChanged.</summary>
    Public Class RadCarousel
        Inherits ItemsControl
        Private selected As Object
        Public Property SelectedItem As Object
            Get
                Return selected
            End Get
            Set(value As Object)
                selected = value
                RaiseEvent SelectionChanged(Me, New SelectionChangeEventArgs)
            End Set
        End Property
        Public Event SelectionChanged As EventHandler(Of SelectionChangeEventArgs)
    End Class

    Public Class RadDataForm
        Inherits Control
        Public Property ItemsSource As IEnumerable
        Public Property CurrentItem As Object
        Public Property AutoGenerateFields As Boolean = True
        Public Property EditTemplate As DataTemplate
        Public Property NewItemTemplate As DataTemplate
        ''' <summary>
        ''' Neither event is ever raised here and no fields are generated or edited, whereas
        ''' Telerik's RadDataForm raises EditEnded when an edit is committed or cancelled.
        ''' </summary>
        Public Event EditEnded As EventHandler(Of Data.DataForm.EditEndedEventArgs)
        Public Event DeletingItem As EventHandler(Of ComponentModel.CancelEventArgs)
    End Class

    Public Class DataFormDataField
        Inherits ContentControl
        Public Property Label As Object
        Public Property DataMemberBinding As Binding
    End Class

    Public Class GridViewRowEditEndedEventArgs
        Inherits EventArgs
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
        Public ReadOnly Property Columns As New GridViewColumnCollection
        Public ReadOnly Property FilterDescriptors As New ObservableCollection(Of Telerik.Windows.Data.IFilterDescriptor)
        Public Property AutoGenerateColumns As Boolean = True
        Public Property IsReadOnly As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property RowDetailsTemplate As DataTemplate
        Public Property RowDetailsVisibilityMode As GridViewRowDetailsVisibilityMode
        Public Property RowIndicatorVisibility As Visibility
        Public ReadOnly Property SortDescriptors As New ObservableCollection(Of Telerik.Windows.Data.SortDescriptor)
        ''' <summary>
        ''' RowEditEnded and DataLoaded are never raised in this stub, unlike Telerik's grid, which
        ''' raises them after a row edit and once its data is loaded.
        ''' </summary>
        Public Event RowEditEnded As EventHandler(Of GridViewRowEditEndedEventArgs)
        Public Event DataLoaded As EventHandler

        ''' <summary>Refreshes the rows from ItemsSource.</summary>
        Public Sub Rebind()
            Items.Refresh()
        End Sub
    End Class

    ''' <summary>The grid's columns, also found by their UniqueName.</summary>
    Public Class GridViewColumnCollection
        Inherits ObservableCollection(Of GridViewColumn)
        Default Public Overloads ReadOnly Property Item(uniqueName As String) As GridViewColumn
            Get
                Return Me.FirstOrDefault(Function(c) c.UniqueName = uniqueName)
            End Get
        End Property
    End Class

    Public Class GridViewColumn
        Inherits FrameworkContentElement
        Public Property IsVisible As Boolean = True
        Public Property Header As Object
        Public Property UniqueName As String
        Public Property Width As GridLength
        Public Property IsReadOnly As Boolean
        Public Property CellTemplate As DataTemplate
    End Class

    Public Class GridViewDataColumn
        Inherits GridViewColumn
        Public Property DataMemberBinding As Binding
        Public Property DataFormatString As String
    End Class

End Namespace

Namespace Telerik.Windows.Controls.GridView

    Public Class GridViewCell
        Inherits ContentControl
    End Class

    Public Class GridViewHeaderCell
        Inherits ContentControl
    End Class

End Namespace

Namespace Telerik.Windows.Controls.Data.DataForm

    Public Enum EditAction
        Commit
        Cancel
    End Enum

    Public Class EditEndedEventArgs
        Inherits EventArgs
        Public Property EditAction As EditAction
    End Class

End Namespace

Namespace Telerik.Windows.Controls.TransitionEffects

    Public MustInherit Class TransitionProvider
    End Class

    Public Class SlideAndZoomTransition
        Inherits TransitionProvider
    End Class

End Namespace
