' Compile-only stand-in for Telerik Reporting, which can't be had here: just the types and members
' that the desktop program's Results_report sets. Members hold their values; nothing is rendered.
Imports System.Drawing

Namespace Telerik.Reporting

    Public Class ReportItemBase
        Public Property Name As String
        Public Property StyleName As String
        Public Property Location As Drawing.PointU
        Public Property Size As Drawing.SizeU
        Public ReadOnly Property Style As New Drawing.Style
        Public ReadOnly Property Items As New List(Of ReportItemBase)
        Public ReadOnly Property ConditionalFormatting As New List(Of Drawing.FormattingRule)
    End Class

    Public Class TextBox
        Inherits ReportItemBase
        Public Property Value As String
        Public Property Format As String
        Public Property Angle As Double
        Public Property Culture As Globalization.CultureInfo
    End Class

    Public Class PictureBox
        Inherits ReportItemBase
        Public Property Value As Object
        Public Property MimeType As String
        Public Property Sizing As Drawing.ImageSizeMode
    End Class

    Public Class SectionBase
        Inherits ReportItemBase
        Public Property Height As Drawing.Unit
    End Class

    Public Class GroupHeaderSection
        Inherits SectionBase
        Public Property PrintOnEveryPage As Boolean
    End Class

    Public Class GroupFooterSection
        Inherits SectionBase
    End Class

    Public Class PageHeaderSection
        Inherits SectionBase
    End Class

    Public Class PageFooterSection
        Inherits SectionBase
    End Class

    Public Class ReportHeaderSection
        Inherits SectionBase
    End Class

    Public Class DetailSection
        Inherits SectionBase
    End Class

    Public Class Group
        Public Property Name As String
        Public Property GroupHeader As GroupHeaderSection
        Public Property GroupFooter As GroupFooterSection
    End Class

    Public Class Margins
        Public Property Top As Drawing.Unit
        Public Property Bottom As Drawing.Unit
        Public Property Left As Drawing.Unit
        Public Property Right As Drawing.Unit
    End Class

    Public Class PageSettings
        Public Property Landscape As Boolean
        Public Property PaperKind As Printing.PaperKind
        Public ReadOnly Property Margins As New Margins
    End Class

    Public Class Report
        Inherits ReportItemBase
        Implements ComponentModel.ISupportInitialize
        Public Property DataSource As Object
        Public Property Width As Drawing.Unit
        Public ReadOnly Property Groups As New List(Of Group)
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property StyleSheet As New List(Of Drawing.StyleRule)

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Telerik.Reporting.Drawing

    Public Structure Unit
        Public ReadOnly Value As Double
        ''' <summary>
        ''' Type is a plain text tag here ("cm" from Cm, "pt" from Point), whereas Telerik's Unit
        ''' types it with the UnitType enumeration; nothing in this stub converts between units.
        ''' </summary>
        Public ReadOnly Type As String

        Public Sub New(value As Double, type As String)
            Me.Value = value
            Me.Type = type
        End Sub

        Public Shared Function Cm(value As Double) As Unit
            Return New Unit(value, "cm")
        End Function

        Public Shared Function Point(value As Double) As Unit
            Return New Unit(value, "pt")
        End Function
    End Structure

    Public Structure PointU
        Public ReadOnly X, Y As Unit
        Public Sub New(x As Unit, y As Unit)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    Public Structure SizeU
        Public ReadOnly Width, Height As Unit
        Public Sub New(width As Unit, height As Unit)
            Me.Width = width
            Me.Height = height
        End Sub
    End Structure

    Public Enum HorizontalAlign
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlign
        Top
        Middle
        Bottom
    End Enum

    Public Enum ImageSizeMode
        AutoSize
        Stretch
    End Enum

    Public Enum BorderType
        None
        Solid
        [Double]
    End Enum

    Public Class Font
        Public Property Name As String
        Public Property Size As Unit
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
        Public Property Strikeout As Boolean
    End Class

    Public Class BorderColor
        Public Property [Default] As Color
        Public Property Top As Color
        Public Property Bottom As Color
        Public Property Left As Color
        Public Property Right As Color
    End Class

    Public Class BorderStyle
        Public Property [Default] As BorderType
    End Class

    Public Class Style
        Public Property BackgroundColor As Color
        Public Property Color As Color
        Public Property TextAlign As HorizontalAlign
        Public Property VerticalAlign As VerticalAlign
        Public Property Visible As Boolean = True
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property BorderColor As New BorderColor
        Public ReadOnly Property BorderStyle As New BorderStyle
    End Class

    Public Interface ISelector
    End Interface

    Public Class StyleSelector
        Implements ISelector
        Public ReadOnly Property StyleName As String
        Public Sub New(styleName As String)
            Me.StyleName = styleName
        End Sub
    End Class

    Public Class StyleRule
        Public ReadOnly Property Selectors As New List(Of ISelector)
        Public ReadOnly Property Style As New Style
    End Class

    Public Class FormattingRule
        Public ReadOnly Property Filters As New List(Of Data.Filter)
        Public ReadOnly Property Style As New Style
    End Class

End Namespace

Namespace Telerik.Reporting.Data

    Public Enum FilterOperator
        Equal
        NotEqual
        LessThan
        LessOrEqual
        GreaterThan
        GreaterOrEqual
    End Enum

    Public Class Filter
        Public Property Expression As String
        Public Property [Operator] As FilterOperator
        Public Property Value As String

        Public Sub New()
        End Sub

        Public Sub New(expression As String, [operator] As FilterOperator, value As String)
            Me.Expression = expression
            Me.Operator = [operator]
            Me.Value = value
        End Sub
    End Class

End Namespace
