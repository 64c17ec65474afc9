''' <summary>
''' A4 portrait report. The 15.92 cm width is the 21.0 cm paper minus two 2.54 cm margins, so the
''' columns must fit within it.
''' </summary>
Public Class Results_report
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Printed on every page so the column labels head each page. Each label's X position and width
    ''' match the detail text box below it.
    ''' </summary>
    Friend WithEvents labelsGroupHeader As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' Hidden footer of labelsGroup; it adds no visible content after the rows.
    ''' </summary>
    Friend WithEvents labelsGroupFooter As Telerik.Reporting.GroupFooterSection
    ''' <summary>
    ''' Has no grouping expression, so all rows form one group. It exists only to carry the
    ''' repeating header.
    ''' </summary>
    Friend WithEvents labelsGroup As Telerik.Reporting.Group
    ''' <summary>
    ''' Holds the logo, stretched to 2.75 × 2.1 cm from embedded PNG resources, and the two
    ''' right-aligned "Title" text boxes that start at 2.8 cm, just right of it.
    ''' </summary>
    Friend WithEvents pageHeader As Telerik.Reporting.PageHeaderSection
    ''' <summary>
    ''' Shows the render time from =NOW() and "PageNumber of PageCount" under the es-ES culture.
    ''' </summary>
    Friend WithEvents pageFooter As Telerik.Reporting.PageFooterSection
    Friend WithEvents currentTimeTextBox As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Printed once before the rows. Its two text boxes span the full 15.92 cm width and get no
    ''' Value in InitializeComponent.
    ''' </summary>
    Friend WithEvents reportHeader As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents cabecera1 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' One row per data record; rows where RowNumber()%2 is 1 get an AliceBlue background.
    ''' </summary>
    Friend WithEvents detail As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' Date cell using {0:d}. Its neighbour TextBox18 uses {0:t} for the hour.
    ''' </summary>
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Colour rules treat a limit of 0 as unset. A result below a nonzero low is blue, and above a
    ''' nonzero high is red. Green needs both limits nonzero. A result equal to high is neither red
    ''' nor green. When both limits are 0, the value is only bold.
    ''' </summary>
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Location cell. 13.4 cm + 2.52 cm ends at 15.92 cm, the report width, so widening it needs
    ''' other columns moved.
    ''' </summary>
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents txtDate As Telerik.Reporting.TextBox
    Friend WithEvents txtResult As Telerik.Reporting.TextBox
    Friend WithEvents txtService As Telerik.Reporting.TextBox
    Friend WithEvents txtLow As Telerik.Reporting.TextBox
    Friend WithEvents txtHigh As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Low and high limits use {0:N2}, so 70 prints with two decimals.
    ''' </summary>
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents txtFilters As Telerik.Reporting.TextBox
    Friend WithEvents txtStatistics As Telerik.Reporting.TextBox
    Friend WithEvents logo As Telerik.Reporting.PictureBox
    Friend WithEvents txtPatient As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents cabecera2 As Telerik.Reporting.TextBox
    Friend WithEvents txtAnalyzer As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents txtOperator As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents txtHour As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' All layout and formatting rules are built in InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim FormattingRule1 As Telerik.Reporting.Drawing.FormattingRule
        Dim FormattingRule2 As Telerik.Reporting.Drawing.FormattingRule
        Dim FormattingRule3 As Telerik.Reporting.Drawing.FormattingRule
        Dim FormattingRule4 As Telerik.Reporting.Drawing.FormattingRule
        Dim FormattingRule5 As Telerik.Reporting.Drawing.FormattingRule
        Dim FormattingRule6 As Telerik.Reporting.Drawing.FormattingRule
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Results_report))
        FormattingRule1 = New Telerik.Reporting.Drawing.FormattingRule()
        FormattingRule2 = New Telerik.Reporting.Drawing.FormattingRule()
        FormattingRule3 = New Telerik.Reporting.Drawing.FormattingRule()
        FormattingRule4 = New Telerik.Reporting.Drawing.FormattingRule()
        FormattingRule5 = New Telerik.Reporting.Drawing.FormattingRule()
        FormattingRule6 = New Telerik.Reporting.Drawing.FormattingRule()
        Dim StyleRule1 As Telerik.Reporting.Drawing.StyleRule = New Telerik.Reporting.Drawing.StyleRule()
        Dim StyleRule2 As Telerik.Reporting.Drawing.StyleRule = New Telerik.Reporting.Drawing.StyleRule()
        Dim StyleRule3 As Telerik.Reporting.Drawing.StyleRule = New Telerik.Reporting.Drawing.StyleRule()
        Dim StyleRule4 As Telerik.Reporting.Drawing.StyleRule = New Telerik.Reporting.Drawing.StyleRule()
        Me.labelsGroupHeader = New Telerik.Reporting.GroupHeaderSection()
        Me.txtDate = New Telerik.Reporting.TextBox()
        Me.txtResult = New Telerik.Reporting.TextBox()
        Me.txtService = New Telerik.Reporting.TextBox()
        Me.txtLow = New Telerik.Reporting.TextBox()
        Me.txtHigh = New Telerik.Reporting.TextBox()
        Me.txtPatient = New Telerik.Reporting.TextBox()
        Me.txtAnalyzer = New Telerik.Reporting.TextBox()
        Me.txtOperator = New Telerik.Reporting.TextBox()
        Me.txtHour = New Telerik.Reporting.TextBox()
        Me.labelsGroupFooter = New Telerik.Reporting.GroupFooterSection()
        Me.labelsGroup = New Telerik.Reporting.Group()
        Me.pageHeader = New Telerik.Reporting.PageHeaderSection()
        Me.cabecera1 = New Telerik.Reporting.TextBox()
        Me.logo = New Telerik.Reporting.PictureBox()
        Me.cabecera2 = New Telerik.Reporting.TextBox()
        Me.pageFooter = New Telerik.Reporting.PageFooterSection()
        Me.currentTimeTextBox = New Telerik.Reporting.TextBox()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.reportHeader = New Telerik.Reporting.ReportHeaderSection()
        Me.txtFilters = New Telerik.Reporting.TextBox()
        Me.txtStatistics = New Telerik.Reporting.TextBox()
        Me.detail = New Telerik.Reporting.DetailSection()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'labelsGroupHeader
        '
        Me.labelsGroupHeader.Height = Telerik.Reporting.Drawing.Unit.Cm(0.7999995946884155R)
        Me.labelsGroupHeader.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtDate, Me.txtResult, Me.txtService, Me.txtLow, Me.txtHigh, Me.txtPatient, Me.txtAnalyzer, Me.txtOperator, Me.txtHour})
        Me.labelsGroupHeader.Name = "labelsGroupHeader"
        Me.labelsGroupHeader.PrintOnEveryPage = True
        '
        'txtDate
        '
        Me.txtDate.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.05291666463017464R), Telerik.Reporting.Drawing.Unit.Cm(0.20000070333480835R))
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.2470834255218506R), Telerik.Reporting.Drawing.Unit.Cm(0.432608425617218R))
        Me.txtDate.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtDate.Style.Color = System.Drawing.Color.Black
        Me.txtDate.Style.Font.Bold = True
        Me.txtDate.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtDate.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtDate.Value = "Fecha"
        '
        'txtResult
        '
        Me.txtResult.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(6.099999904632568R), Telerik.Reporting.Drawing.Unit.Cm(0.1999005824327469R))
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.300000548362732R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtResult.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtResult.Style.Color = System.Drawing.Color.Black
        Me.txtResult.Style.Font.Bold = True
        Me.txtResult.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtResult.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtResult.Value = "Res"
        '
        'txtService
        '
        Me.txtService.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(13.40000057220459R), Telerik.Reporting.Drawing.Unit.Cm(0.1999005824327469R))
        Me.txtService.Name = "txtService"
        Me.txtService.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.519899368286133R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtService.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtService.Style.Color = System.Drawing.Color.Black
        Me.txtService.Style.Font.Bold = True
        Me.txtService.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtService.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtService.Value = "Ubicación"
        '
        'txtLow
        '
        Me.txtLow.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(7.400000095367432R), Telerik.Reporting.Drawing.Unit.Cm(0.1999005824327469R))
        Me.txtLow.Name = "txtLow"
        Me.txtLow.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.0999999046325684R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtLow.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtLow.Style.Color = System.Drawing.Color.Black
        Me.txtLow.Style.Font.Bold = True
        Me.txtLow.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtLow.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtLow.Value = "Bajo"
        '
        'txtHigh
        '
        Me.txtHigh.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(8.5R), Telerik.Reporting.Drawing.Unit.Cm(0.1999005824327469R))
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.0999999046325684R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtHigh.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtHigh.Style.Color = System.Drawing.Color.Black
        Me.txtHigh.Style.Font.Bold = True
        Me.txtHigh.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtHigh.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtHigh.Value = "Alto"
        '
        'txtPatient
        '
        Me.txtPatient.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(3.700000047683716R), Telerik.Reporting.Drawing.Unit.Cm(0.20000070333480835R))
        Me.txtPatient.Name = "txtPatient"
        Me.txtPatient.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.399599075317383R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtPatient.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtPatient.Style.Color = System.Drawing.Color.Black
        Me.txtPatient.Style.Font.Bold = True
        Me.txtPatient.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtPatient.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtPatient.Value = "Paciente"
        '
        'txtAnalyzer
        '
        Me.txtAnalyzer.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(9.600000381469727R), Telerik.Reporting.Drawing.Unit.Cm(0.20000070333480835R))
        Me.txtAnalyzer.Name = "txtAnalyzer"
        Me.txtAnalyzer.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.1997995376586914R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtAnalyzer.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtAnalyzer.Style.Color = System.Drawing.Color.Black
        Me.txtAnalyzer.Style.Font.Bold = True
        Me.txtAnalyzer.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtAnalyzer.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtAnalyzer.Value = "Medidor"
        '
        'txtOperator
        '
        Me.txtOperator.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(11.799999237060547R), Telerik.Reporting.Drawing.Unit.Cm(0.1999005824327469R))
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.5997998714447021R), Telerik.Reporting.Drawing.Unit.Cm(0.4327085614204407R))
        Me.txtOperator.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtOperator.Style.Color = System.Drawing.Color.Black
        Me.txtOperator.Style.Font.Bold = True
        Me.txtOperator.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtOperator.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtOperator.Value = "Operador"
        '
        'txtHour
        '
        Me.txtHour.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(2.3002002239227295R), Telerik.Reporting.Drawing.Unit.Cm(0.2001008242368698R))
        Me.txtHour.Name = "txtHour"
        Me.txtHour.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.399599552154541R), Telerik.Reporting.Drawing.Unit.Cm(0.432608425617218R))
        Me.txtHour.Style.BackgroundColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtHour.Style.Color = System.Drawing.Color.Black
        Me.txtHour.Style.Font.Bold = True
        Me.txtHour.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.txtHour.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtHour.Value = "Hora"
        '
        'labelsGroupFooter
        '
        Me.labelsGroupFooter.Height = Telerik.Reporting.Drawing.Unit.Cm(0.4570747911930084R)
        Me.labelsGroupFooter.Name = "labelsGroupFooter"
        Me.labelsGroupFooter.Style.Visible = False
        '
        'labelsGroup
        '
        Me.labelsGroup.GroupFooter = Me.labelsGroupFooter
        Me.labelsGroup.GroupHeader = Me.labelsGroupHeader
        Me.labelsGroup.Name = "labelsGroup"
        '
        'pageHeader
        '
        Me.pageHeader.Height = Telerik.Reporting.Drawing.Unit.Cm(2.4997997283935547R)
        Me.pageHeader.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.cabecera1, Me.logo, Me.cabecera2})
        Me.pageHeader.Name = "pageHeader"
        Me.pageHeader.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.pageHeader.Style.BorderColor.Bottom = System.Drawing.Color.Black
        Me.pageHeader.Style.BorderColor.Default = System.Drawing.Color.White
        Me.pageHeader.Style.BorderColor.Left = System.Drawing.Color.White
        Me.pageHeader.Style.BorderColor.Right = System.Drawing.Color.White
        Me.pageHeader.Style.BorderColor.Top = System.Drawing.Color.White
        Me.pageHeader.Style.BorderStyle.Default = Telerik.Reporting.Drawing.BorderType.Double
        '
        'cabecera1
        '
        Me.cabecera1.Angle = 0.0R
        Me.cabecera1.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(2.8000001907348633R), Telerik.Reporting.Drawing.Unit.Cm(0.20000000298023224R))
        Me.cabecera1.Name = "cabecera1"
        Me.cabecera1.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(12.961250305175781R), Telerik.Reporting.Drawing.Unit.Cm(0.6899999976158142R))
        Me.cabecera1.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(16.0R)
        Me.cabecera1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.cabecera1.StyleName = "Title"
        Me.cabecera1.Value = "Gluco Guardian Desktop"
        '
        'logo
        '
        Me.logo.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.05291666463017464R), Telerik.Reporting.Drawing.Unit.Cm(0.19989997148513794R))
        Me.logo.MimeType = "image/png"
        Me.logo.Name = "logo"
        Me.logo.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.7468831539154053R), Telerik.Reporting.Drawing.Unit.Cm(2.1000001430511475R))
        Me.logo.Sizing = Telerik.Reporting.Drawing.ImageSizeMode.Stretch
        Me.logo.Value = resources.GetObject("logo.Value")
        '
        'cabecera2
        '
        Me.cabecera2.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(2.8000001907348633R), Telerik.Reporting.Drawing.Unit.Cm(1.1904996633529663R))
        Me.cabecera2.Name = "cabecera2"
        Me.cabecera2.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(12.961250305175781R), Telerik.Reporting.Drawing.Unit.Cm(1.1094002723693848R))
        Me.cabecera2.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.cabecera2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.cabecera2.StyleName = "Title"
        Me.cabecera2.Value = "Dr. Laura Vidal Serra"
        '
        'pageFooter
        '
        Me.pageFooter.Height = Telerik.Reporting.Drawing.Unit.Cm(1.5429253578186035R)
        Me.pageFooter.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.currentTimeTextBox, Me.pageInfoTextBox})
        Me.pageFooter.Name = "pageFooter"
        '
        'currentTimeTextBox
        '
        Me.currentTimeTextBox.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.05291666463017464R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.currentTimeTextBox.Name = "currentTimeTextBox"
        Me.currentTimeTextBox.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(7.8277082443237305R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.currentTimeTextBox.StyleName = "PageInfo"
        Me.currentTimeTextBox.Value = "=NOW()"
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Culture = New System.Globalization.CultureInfo("es-ES")
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(7.933541774749756R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(7.8277082443237305R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=PageNumber + "" of "" + PageCount"
        '
        'reportHeader
        '
        Me.reportHeader.Height = Telerik.Reporting.Drawing.Unit.Cm(6.000200271606445R)
        Me.reportHeader.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtFilters, Me.txtStatistics})
        Me.reportHeader.Name = "reportHeader"
        '
        'txtFilters
        '
        Me.txtFilters.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.0001000221527647227R), Telerik.Reporting.Drawing.Unit.Cm(0.300200492143631R))
        Me.txtFilters.Name = "txtFilters"
        Me.txtFilters.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(15.919599533081055R), Telerik.Reporting.Drawing.Unit.Cm(4.5R))
        Me.txtFilters.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        '
        'txtStatistics
        '
        Me.txtStatistics.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.0R), Telerik.Reporting.Drawing.Unit.Cm(5.100200653076172R))
        Me.txtStatistics.Name = "txtStatistics"
        Me.txtStatistics.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(15.9197998046875R), Telerik.Reporting.Drawing.Unit.Cm(0.8999999761581421R))
        Me.txtStatistics.Style.BackgroundColor = System.Drawing.Color.White
        Me.txtStatistics.Style.Font.Bold = True
        Me.txtStatistics.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(10.0R)
        '
        'detail
        '
        FormattingRule1.Filters.AddRange(New Telerik.Reporting.Data.Filter() {New Telerik.Reporting.Data.Filter("= RowNumber()%2", Telerik.Reporting.Data.FilterOperator.Equal, "1")})
        FormattingRule1.Style.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.detail.ConditionalFormatting.AddRange(New Telerik.Reporting.Drawing.FormattingRule() {FormattingRule1})
        Me.detail.Height = Telerik.Reporting.Drawing.Unit.Cm(0.5856247544288635R)
        Me.detail.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox2, Me.TextBox3, Me.TextBox9, Me.TextBox10, Me.TextBox1, Me.TextBox12, Me.TextBox14, Me.TextBox16, Me.TextBox18})
        Me.detail.Name = "detail"
        '
        'TextBox2
        '
        FormattingRule2.Filters.AddRange(New Telerik.Reporting.Data.Filter() {New Telerik.Reporting.Data.Filter("=Fields.RES_result", Telerik.Reporting.Data.FilterOperator.LessThan, "= Fields.RES_low"), New Telerik.Reporting.Data.Filter("= Fields.RES_low", Telerik.Reporting.Data.FilterOperator.NotEqual, "0")})
        FormattingRule2.Style.Color = System.Drawing.Color.Blue
        FormattingRule2.Style.Font.Bold = True
        FormattingRule3.Filters.AddRange(New Telerik.Reporting.Data.Filter() {New Telerik.Reporting.Data.Filter("= Fields.RES_result", Telerik.Reporting.Data.FilterOperator.GreaterThan, "= Fields.RES_high"), New Telerik.Reporting.Data.Filter("= Fields.RES_high", Telerik.Reporting.Data.FilterOperator.NotEqual, "0")})
        FormattingRule3.Style.Color = System.Drawing.Color.Red
        FormattingRule3.Style.Font.Bold = True
        FormattingRule4.Filters.AddRange(New Telerik.Reporting.Data.Filter() {New Telerik.Reporting.Data.Filter("= Fields.RES_low", Telerik.Reporting.Data.FilterOperator.Equal, "0"), New Telerik.Reporting.Data.Filter("= Fields.RES_high", Telerik.Reporting.Data.FilterOperator.Equal, "0")})
        FormattingRule4.Style.Font.Bold = True
        FormattingRule5.Filters.AddRange(New Telerik.Reporting.Data.Filter() {New Telerik.Reporting.Data.Filter("= Fields.RES_result", Telerik.Reporting.Data.FilterOperator.GreaterOrEqual, "= Fields.RES_low"), New Telerik.Reporting.Data.Filter("= Fields.RES_result", Telerik.Reporting.Data.FilterOperator.LessThan, "= Fields.RES_high"), New Telerik.Reporting.Data.Filter("= Fields.RES_low", Telerik.Reporting.Data.FilterOperator.NotEqual, "0"), New Telerik.Reporting.Data.Filter("= Fields.RES_high", Telerik.Reporting.Data.FilterOperator.NotEqual, "0")})
        FormattingRule5.Style.Color = System.Drawing.Color.Green
        FormattingRule5.Style.Font.Bold = True
        Me.TextBox2.ConditionalFormatting.AddRange(New Telerik.Reporting.Drawing.FormattingRule() {FormattingRule2, FormattingRule3, FormattingRule4, FormattingRule5})
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(6.099999904632568R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.300000548362732R), Telerik.Reporting.Drawing.Unit.Cm(0.5183336138725281R))
        Me.TextBox2.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox2.Value = "=Fields.RES_result"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(13.40000057220459R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.51979923248291R), Telerik.Reporting.Drawing.Unit.Cm(0.518332839012146R))
        Me.TextBox3.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox3.Value = "=Fields.SER_description"
        '
        'TextBox9
        '
        Me.TextBox9.Format = "{0:N2}"
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(7.400000095367432R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.0999999046325684R), Telerik.Reporting.Drawing.Unit.Cm(0.5183336138725281R))
        Me.TextBox9.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox9.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox9.Value = "=Fields.RES_low"
        '
        'TextBox10
        '
        Me.TextBox10.Format = "{0:N2}"
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(8.5R), Telerik.Reporting.Drawing.Unit.Cm(0.00010012308484874666R))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.0999999046325684R), Telerik.Reporting.Drawing.Unit.Cm(0.5182334780693054R))
        Me.TextBox10.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox10.Value = "=Fields.RES_high"
        '
        'TextBox1
        '
        Me.TextBox1.Format = "{0:d}"
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.05291666463017464R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.2470834255218506R), Telerik.Reporting.Drawing.Unit.Cm(0.5183335542678833R))
        Me.TextBox1.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Value = "=Fields.RES_date"
        '
        'TextBox12
        '
        FormattingRule6.Style.Font.Bold = True
        Me.TextBox12.ConditionalFormatting.AddRange(New Telerik.Reporting.Drawing.FormattingRule() {FormattingRule6})
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(3.700000047683716R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.399799346923828R), Telerik.Reporting.Drawing.Unit.Cm(0.5183336138725281R))
        Me.TextBox12.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox12.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox12.Value = "=Fields.PAT_history_number"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(9.600000381469727R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.1997995376586914R), Telerik.Reporting.Drawing.Unit.Cm(0.5182334780693054R))
        Me.TextBox14.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox14.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox14.Value = "=Fields.ANA_factory_number"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(11.799999237060547R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.6000001430511475R), Telerik.Reporting.Drawing.Unit.Cm(0.5182334780693054R))
        Me.TextBox16.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox16.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox16.Value = "=Fields.RES_operator"
        '
        'TextBox18
        '
        Me.TextBox18.Format = "{0:t}"
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(2.3002002239227295R), Telerik.Reporting.Drawing.Unit.Cm(0.0R))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(1.399599552154541R), Telerik.Reporting.Drawing.Unit.Cm(0.5183335542678833R))
        Me.TextBox18.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        Me.TextBox18.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox18.Value = "=Fields.RES_hour"
        '
        'Results_report
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.labelsGroup})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.labelsGroupHeader, Me.labelsGroupFooter, Me.pageHeader, Me.pageFooter, Me.reportHeader, Me.detail})
        Me.Name = "Results_report"
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = Telerik.Reporting.Drawing.Unit.Cm(2.5399999618530273R)
        Me.PageSettings.Margins.Left = Telerik.Reporting.Drawing.Unit.Cm(2.5399999618530273R)
        Me.PageSettings.Margins.Right = Telerik.Reporting.Drawing.Unit.Cm(2.5399999618530273R)
        Me.PageSettings.Margins.Top = Telerik.Reporting.Drawing.Unit.Cm(2.5399999618530273R)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Style.BackgroundColor = System.Drawing.Color.White
        StyleRule1.Selectors.AddRange(New Telerik.Reporting.Drawing.ISelector() {New Telerik.Reporting.Drawing.StyleSelector("Title")})
        StyleRule1.Style.BackgroundColor = System.Drawing.Color.Empty
        StyleRule1.Style.Color = System.Drawing.Color.FromArgb(28, 58, 112)
        StyleRule1.Style.Font.Name = "Tahoma"
        StyleRule1.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(18.0R)
        StyleRule2.Selectors.AddRange(New Telerik.Reporting.Drawing.ISelector() {New Telerik.Reporting.Drawing.StyleSelector("Caption")})
        StyleRule2.Style.BackgroundColor = System.Drawing.Color.FromArgb(28, 58, 112)
        StyleRule2.Style.Color = System.Drawing.Color.White
        StyleRule2.Style.Font.Bold = True
        StyleRule2.Style.Font.Italic = False
        StyleRule2.Style.Font.Name = "Tahoma"
        StyleRule2.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(11.0R)
        StyleRule2.Style.Font.Strikeout = False
        StyleRule2.Style.Font.Underline = False
        StyleRule2.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        StyleRule3.Selectors.AddRange(New Telerik.Reporting.Drawing.ISelector() {New Telerik.Reporting.Drawing.StyleSelector("Data")})
        StyleRule3.Style.Color = System.Drawing.Color.Black
        StyleRule3.Style.Font.Name = "Tahoma"
        StyleRule3.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(10.0R)
        StyleRule3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        StyleRule4.Selectors.AddRange(New Telerik.Reporting.Drawing.ISelector() {New Telerik.Reporting.Drawing.StyleSelector("PageInfo")})
        StyleRule4.Style.Color = System.Drawing.Color.Black
        StyleRule4.Style.Font.Name = "Tahoma"
        StyleRule4.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(8.0R)
        StyleRule4.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.StyleSheet.AddRange(New Telerik.Reporting.Drawing.StyleRule() {StyleRule1, StyleRule2, StyleRule3, StyleRule4})
        Me.Width = Telerik.Reporting.Drawing.Unit.Cm(15.9197998046875R)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
