Partial Public Class Results
    Inherits System.Windows.Controls.Page
    Implements System.Windows.Markup.IComponentConnector, System.Windows.Markup.IStyleConnector

    #Region "Fields"

    ''' <summary>
    ''' Guards InitializeComponent so the XAML is loaded only once per page instance, even if it is
    ''' called again.
    ''' </summary>
    Private _contentLoaded As Boolean

    #End Region

    '''<summary>
    '''InitializeComponent
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub InitializeComponent() Implements System.Windows.Markup.IComponentConnector.InitializeComponent
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = True
        Dim resourceLocater As System.Uri = New System.Uri("/GlucoGuardian;component/results.xaml", System.UriKind.Relative)

        System.Windows.Application.LoadComponent(Me, resourceLocater)
    End Sub

    ''' <summary>
    ''' LoadComponent calls this once for each named or event-wired element in the XAML, passing
    ''' that element's connection id. The ids follow the element order in the markup, so editing the
    ''' XAML can renumber them and this method must change with it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements System.Windows.Markup.IComponentConnector.Connect
        ' Each branch assigns exactly one field and returns, so a single call never touches more
        ' than one element.
        If (connectionId = 1) Then
            ' The cast throws InvalidCastException if the element's type in the XAML no longer
            ' matches the field type.
            Me.tabResults = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 2) Then
            Me.lblResults = CType(target, Global.System.Windows.Controls.TextBlock)
            Return
        End If
        If (connectionId = 3) Then
            Me.cmbResultsTests = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 4) Then
            Me.tabQC = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 5) Then
            Me.lblQC = CType(target, Global.System.Windows.Controls.TextBlock)
            Return
        End If
        If (connectionId = 6) Then
            Me.cmbQCTests = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 7) Then
            Me.tabErrors = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 8) Then
            Me.btnErrors = CType(target, Global.Telerik.Windows.Controls.RadButton)
            ' btnErrors is the only element whose event handler is attached in this method; the
            ' other buttons are only assigned to their fields here.
            AddHandler Me.btnErrors.Click, New System.Windows.RoutedEventHandler(AddressOf Me.btnErrors_Click)
            Return
        End If
        If (connectionId = 9) Then
            Me.btnShowReport = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 10) Then
            Me.btnRefresh = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 11) Then
            Me.btnResetFilters = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 12) Then
            Me.datFrom = CType(target, Global.Telerik.Windows.Controls.RadDatePicker)
            Return
        End If
        If (connectionId = 13) Then
            Me.lblDateFrom = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 14) Then
            Me.lblService = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 15) Then
            Me.cmbServices = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 16) Then
            Me.timFrom = CType(target, Global.Telerik.Windows.Controls.RadTimePicker)
            Return
        End If
        If (connectionId = 17) Then
            Me.lblHourFrom = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 18) Then
            Me.datTo = CType(target, Global.Telerik.Windows.Controls.RadDatePicker)
            Return
        End If
        If (connectionId = 19) Then
            Me.timTo = CType(target, Global.Telerik.Windows.Controls.RadTimePicker)
            Return
        End If
        If (connectionId = 20) Then
            Me.cmbPeriods = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 21) Then
            Me.cmbSections = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 22) Then
            Me.lblSection = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 23) Then
            Me.griResults = CType(target, Global.Telerik.Windows.Controls.RadGridView)
            Return
        End If
        ' Id 24 is skipped here because it belongs to an element inside a style or template. That
        ' element is wired through the style connector below.
        If (connectionId = 25) Then
            Me.lblOperator = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 26) Then
            Me.cmbOperators = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 27) Then
            Me.lblAnalyzer = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 28) Then
            Me.cmbAnalyzers = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 29) Then
            Me.lblPatient = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 30) Then
            Me.cmbPatients = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 31) Then
            Me.btnTotal = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 32) Then
            Me.btnCV = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 33) Then
            Me.btnSD = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        ' The tab control holding the chart tabs is assigned before its tabs and charts (ids
        ' 35–46), matching their nesting order in the markup.
        If (connectionId = 34) Then
            Me.RadTabControl1 = CType(target, Global.Telerik.Windows.Controls.RadTabControl)
            Return
        End If
        If (connectionId = 35) Then
            Me.tabGlobal = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 36) Then
            Me.chaGlobal = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        If (connectionId = 37) Then
            Me.tabService = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 38) Then
            Me.chaService = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        If (connectionId = 39) Then
            Me.tab24h = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 40) Then
            Me.DailyChart = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        If (connectionId = 41) Then
            Me.tabQCRanges = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 42) Then
            Me.chaQCRanges = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        If (connectionId = 43) Then
            Me.tabLineal = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 44) Then
            Me.chaLineal = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        If (connectionId = 45) Then
            Me.TabLJ = CType(target, Global.Telerik.Windows.Controls.RadTabItem)
            Return
        End If
        If (connectionId = 46) Then
            Me.chaLeveyJennings = CType(target, Global.Telerik.Windows.Controls.RadChart)
            Return
        End If
        ' The QC filter controls (ids 47–54) are assigned after the chart tabs, in the same order
        ' as they appear in the markup.
        If (connectionId = 47) Then
            Me.btnAverage = CType(target, Global.Telerik.Windows.Controls.RadButton)
            Return
        End If
        If (connectionId = 48) Then
            Me.canQCOptions = CType(target, Global.System.Windows.Controls.Canvas)
            Return
        End If
        If (connectionId = 49) Then
            Me.lblReactive = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 50) Then
            Me.cmbReactive = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 51) Then
            Me.lblControl = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 52) Then
            Me.cmbControl = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 53) Then
            Me.lblLevel = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 54) Then
            Me.cmbLevel = CType(target, Global.Telerik.Windows.Controls.RadComboBox)
            Return
        End If
        If (connectionId = 55) Then
            Me.lblTitle = CType(target, Global.System.Windows.Controls.Label)
            Return
        End If
        ' Only an id that matches none of the branches above reaches this line, because every
        ' matched branch returns first.
        Me._contentLoaded = True
    End Sub

    ''' <summary>
    ''' WPF calls this for elements created from styles or templates, which can occur many times. It
    ''' is therefore invoked once per generated element rather than once per page.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub System_Windows_Markup_IStyleConnector_Connect(ByVal connectionId As Integer, ByVal target As Object) Implements System.Windows.Markup.IStyleConnector.Connect
        ' Id 24 is never assigned to a field, so its TextBlocks can only be reached through the
        ' handler attached here.
        If (connectionId = 24) Then
            ' GetResultColor runs on the Loaded event of every TextBlock generated from the
            ' template. It can therefore fire many times, and again for any TextBlock that is
            ' recreated.
            AddHandler CType(target, Global.System.Windows.Controls.TextBlock).Loaded, New System.Windows.RoutedEventHandler(AddressOf Me.GetResultColor)
        End If
    End Sub
End Class
