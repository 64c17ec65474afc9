' Compile-only stand-in for Telerik's RadChart, which can't be had here: just the types and members
' that the desktop program's charts (GG_charts and the pages) set. Members hold their values; nothing
' is drawn.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

Namespace Telerik.Windows.Controls

    Public Class RadChart
        Inherits Control
        Public ReadOnly Property DefaultView As New Charting.ChartDefaultView
        Public ReadOnly Property SamplingSettings As New Charting.SamplingSettings
        Public ReadOnly Property AnimationSettings As New Charting.AnimationSettings
        Public ReadOnly Property SeriesMappings As New Collection(Of Charting.SeriesMapping)
        Public Property PaletteBrushesRepeat As Boolean = True
        Public Property ItemsSource As Object

        ''' <summary>Draws the chart again from its mappings and ItemsSource.</summary>
        Public Sub Rebind()
            ' Only asks WPF to redraw this control, which draws nothing of its own, so no series
            ' are built from SeriesMappings and ItemsSource as Telerik's RadChart does on Rebind.
            InvalidateVisual()
        End Sub
    End Class

End Namespace

Namespace Telerik.Windows.Controls.Charting

    Public Class ChartDefaultView
        Public Property ChartLegendPosition As Dock
        Public Property ChartTitle As New ChartTitle
        Public Property ChartLegend As New ChartLegend
        Public Property ChartArea As New ChartArea
    End Class

    Public Class SamplingSettings
        Public Property SamplingThreshold As Integer
    End Class

    Public Class AnimationSettings
        Public Property DefaultSeriesDelay As TimeSpan
    End Class

    Public Class ChartTitle
        Inherits ContentControl
    End Class

    Public Class ChartLegend
        Inherits ItemsControl
        Public Property Header As Object
    End Class

    Public Class ChartArea
        Inherits Control
        Public Property NoDataString As String
        Public ReadOnly Property AxisX As New AxisX
        Public ReadOnly Property AxisY As New AxisY
        Public ReadOnly Property PaletteBrushes As New Collection(Of Brush)
    End Class

    Public Enum AxisLayoutMode
        Auto
        Between
        Inside
    End Enum

    Public MustInherit Class Axis
        Public Property StripLinesVisibility As Visibility
        Public Property AutoRange As Boolean = True
        Public Property MinValue As Double
        Public Property MaxValue As Double
        Public Property [Step] As Double
        Public Property LabelStep As Integer
    End Class

    Public Class AxisX
        Inherits Axis
        Public Property LabelRotationAngle As Double
        Public Property DefaultLabelFormat As String
        Public Property LayoutMode As AxisLayoutMode
    End Class

    Public Class AxisY
        Inherits Axis
    End Class

    Public Enum DataPointMember
        XValue
        YValue
        XCategory
    End Enum

    Public Class ItemMapping
        Public Sub New(fieldName As String, dataPointMember As DataPointMember)
            Me.FieldName = fieldName
            Me.DataPointMember = dataPointMember
        End Sub
        Public Property FieldName As String
        Public Property DataPointMember As DataPointMember
    End Class

    Public Class SeriesMapping
        Public Property SeriesDefinition As ISeriesDefinition
        Public Property LegendLabel As String
        Public Property CollectionIndex As Integer
        Public ReadOnly Property ItemMappings As New Collection(Of ItemMapping)
    End Class

    Public Enum MarkerShape
        Circle
        Diamond
        Hexagon
        RoundedSquare
        Square
        Star5
        Star8
        Triangle
    End Enum

    Public Class PointMark
        Inherits Control
        Public Shared ReadOnly SizeProperty As DependencyProperty = DependencyProperty.Register("Size", GetType(Double), GetType(PointMark))
    End Class

    Public Class PointMarkAppearanceSettings
        Public Property Shape As MarkerShape
        Public Property Fill As Brush
        Public Property Stroke As Brush
    End Class

    Public Class SeriesAppearanceSettings
        Public Property Cursor As Cursor
        Public Property StrokeThickness As Double
        Public Property Fill As Brush
        Public Property Stroke As Brush
        Public ReadOnly Property PointMark As New PointMarkAppearanceSettings
    End Class

    Public Interface ISeriesDefinition
        ReadOnly Property Appearance As SeriesAppearanceSettings
        Property PointMarkItemStyle As Style
        Property ItemLabelFormat As String
        Property ShowItemLabels As Boolean
        Property ShowItemToolTips As Boolean
        Property ItemToolTipFormat As String
    End Interface

    Public MustInherit Class SeriesDefinition
        Implements ISeriesDefinition
        Public ReadOnly Property Appearance As New SeriesAppearanceSettings Implements ISeriesDefinition.Appearance
        Public Property PointMarkItemStyle As Style Implements ISeriesDefinition.PointMarkItemStyle
        Public Property ItemLabelFormat As String Implements ISeriesDefinition.ItemLabelFormat
        Public Property ShowItemLabels As Boolean Implements ISeriesDefinition.ShowItemLabels
        Public Property ShowItemToolTips As Boolean Implements ISeriesDefinition.ShowItemToolTips
        Public Property ItemToolTipFormat As String Implements ISeriesDefinition.ItemToolTipFormat
    End Class

    Public Class LineSeriesDefinition
        Inherits SeriesDefinition
    End Class

    Public Class ScatterSeriesDefinition
        Inherits SeriesDefinition
    End Class

    Public Class BarSeriesDefinition
        Inherits SeriesDefinition
    End Class

    Public Class StackedBarSeriesDefinition
        Inherits SeriesDefinition
    End Class

    Public Class StackedBar100SeriesDefinition
        Inherits SeriesDefinition
    End Class

    Public Class RadialLabelSettings
        Public Property ShowConnectors As Boolean
        Public Property SpiderModeEnabled As Boolean
    End Class

    Public MustInherit Class RadialSeriesDefinition
        Inherits SeriesDefinition
        Public Property RadiusFactor As Double
        Public ReadOnly Property LabelSettings As New RadialLabelSettings
    End Class

    Public Class PieSeriesDefinition
        Inherits RadialSeriesDefinition
    End Class

    Public Class DoughnutSeriesDefinition
        Inherits RadialSeriesDefinition
    End Class

End Namespace
