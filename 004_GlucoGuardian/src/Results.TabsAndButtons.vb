' Switches the results page between its three modes, "RES", "QC" and "ERROR", which are held in
' currentType, and reacts to tab focus, right-clicks on filter controls and the toolbar buttons.
' Most handlers follow one pattern: change one piece of shared page state (a filter control,
' currentChart, or which tabs are enabled or selected), then call ApplyFilter so the page is
' rebuilt from that state. Because of that order, currentChart and the filter controls must be set
' before ApplyFilter runs. Each method catches its own exceptions and passes them, with its own
' method name, to MainWindow.ExceptionManagement, so a failure stops only the remaining steps of
' that handler.
Imports System
Imports System.Windows
Imports System.Windows.Markup
Imports System.Collections.ObjectModel
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Reflection
Imports Telerik.Windows.Controls
Imports System.Collections.Generic
Imports Telerik.Reporting

Imports GlucoGuardian_DAO
Imports GlucoGuardian.Business.Logic.Objects

Partial Public Class Results
    Inherits System.Windows.Controls.Page


#Region "Methods"

    ''' <summary>
    ''' Shows the tabs, grid columns and QC option panel that belong to the current mode. A value of
    ''' currentType other than the three cases changes nothing. Tabs use Collapsed, so they leave
    ''' the tab strip completely. The QC panel uses Hidden, so it keeps its place in the layout and
    ''' the controls around it do not move.
    ''' </summary>
    Private Sub ShowTabs()
        Try
            Dim sTypeSelected As String = currentType
            Select Case sTypeSelected
                Case "RES"
                    tabQCRanges.Visibility = Visibility.Collapsed
                    TabLJ.Visibility = Visibility.Collapsed
                    tabGlobal.Visibility = Visibility.Visible
                    tab24h.Visibility = Visibility.Visible
                    tabService.Visibility = Visibility.Visible
                    tabLineal.Visibility = Visibility.Visible
                    griResults.Columns("columnPatient").IsVisible = True
                    griResults.Columns("columnError").IsVisible = False
                    griResults.Columns("columnReactive").IsVisible = False
                    griResults.Columns("columnControl").IsVisible = False
                    griResults.Columns("columnLevel").IsVisible = False
                    canQCOptions.Visibility = Visibility.Hidden
                    ' Clears the reactive, control and level filters when leaving QC mode, so no
                    ' QC criteria remain for a mode that hides their columns. The QC case leaves
                    ' these combos as they are.
                    cmbReactive.Text = ""
                    cmbControl.Text = ""
                    cmbLevel.Text = ""
                Case "QC"
                    tabQCRanges.Visibility = Visibility.Visible
                    TabLJ.Visibility = Visibility.Visible
                    tabGlobal.Visibility = Visibility.Collapsed
                    tab24h.Visibility = Visibility.Collapsed
                    tabService.Visibility = Visibility.Collapsed
                    tabLineal.Visibility = Visibility.Collapsed
                    griResults.Columns("columnPatient").IsVisible = False
                    griResults.Columns("columnError").IsVisible = False
                    griResults.Columns("columnReactive").IsVisible = True
                    griResults.Columns("columnControl").IsVisible = True
                    griResults.Columns("columnLevel").IsVisible = True
                    canQCOptions.Visibility = Visibility.Visible
                Case "ERROR"
                    tabQCRanges.Visibility = Visibility.Collapsed
                    TabLJ.Visibility = Visibility.Collapsed
                    tabGlobal.Visibility = Visibility.Visible
                    tab24h.Visibility = Visibility.Collapsed
                    tabService.Visibility = Visibility.Visible
                    tabLineal.Visibility = Visibility.Collapsed
                    griResults.Columns("columnPatient").IsVisible = True
                    ' Error mode is the only mode that shows the error column, and it shows the
                    ' patient column and the QC columns together.
                    griResults.Columns("columnError").IsVisible = True
                    griResults.Columns("columnReactive").IsVisible = True
                    griResults.Columns("columnControl").IsVisible = True
                    griResults.Columns("columnLevel").IsVisible = True
                    canQCOptions.Visibility = Visibility.Hidden
                    cmbReactive.Text = ""
                    cmbControl.Text = ""
                    cmbLevel.Text = ""
            End Select
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the first three characters of the colour string and puts the given prefix in their
    ''' place. Example: color "#FF3366CC" with transparencia "#80" gives Mid = "3366CC", so the
    ''' result is "#803366CC". A string shorter than four characters gives just the prefix, because
    ''' Mid returns "" when the start is past the end.
    ''' </summary>
    Private Function GetTransparentColor(ByVal color As String, ByVal transparencia As String) As String
        Try
            color = Mid(color, 4)
            color = transparencia + color
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
        ' If the concatenation throws, the method returns whatever color held at that point, which
        ' may be the input already cut by Mid.
        Return color
    End Function

    ''' <summary>
    ''' Builds a template for chart item tooltips, with one line per field separated by CR LF. Each
    ''' #name{format} token names a data field and gives its display format, for example ##0.## for
    ''' numbers and dd/MM/yyyy for dates. Any type other than RES or QC returns "".
    ''' </summary>
    Private Function GetItemTooltip() As String
        Dim sTooltip As String = ""
        Try
            If currentType = "RES" Then
                ' GetTests(...)(0) takes the first test that matches currentTest to add its unit
                ' after the value. If no test matches, the indexing throws before the assignment,
                ' and the method returns "". Mixing + and & gives the same text here, because both
                ' operands of every operator are strings. This template uses the #Y token for the
                ' value, not a result field.
                sTooltip = My.Resources.Resource.msg_Date + ": #RES_date{dd/MM/yyyy}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Hour + ": #RES_hour{HH:mm:ss}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Result + ": #Y{##0.##} " + GetTests("TES_id_test=" & currentTest, "")(0).UNI_description + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Patient + ": #PAT_history_number" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Service + ": #SER_description"
            ElseIf currentType = "QC" Then
                ' The QC template adds the low and high fields around the result, plus the
                ' reactive, control, level and analyzer fields, but it has no patient line.
                sTooltip = My.Resources.Resource.msg_Date + ": #RES_date{dd/MM/yyyy}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Hour + ": #RES_hour{HH:mm:ss}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Low + ": #RES_low{##0.##}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Result + ": #RES_result{##0.##} " + GetTests("TES_id_test=" & currentTest, "")(0).UNI_description + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_High + ": #RES_high{##0.##}" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Reactive + ": #RES_reactive" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Control + ": #RES_control" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Level + ": #RES_level" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Analyzer + ": #ANA_factory_number" + Chr(13) & Chr(10) +
                My.Resources.Resource.msg_Service + ": #SER_description"
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
        Return sTooltip
    End Function

#End Region

#Region "Methods Filters"

    ''' <summary>
    ''' The chart tab handlers choose which chart ApplyFilter should build. They run on GotFocus, so
    ''' focus moving into the tab again runs the filter again.
    ''' </summary>
    Private Sub tab24h_GotFocus(sender As Object, e As RoutedEventArgs) Handles tab24h.GotFocus
        Try
            currentChart = "Chart24h"
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub tabLineal_GotFocus(sender As Object, e As RoutedEventArgs) Handles tabLineal.GotFocus
        Try
            currentChart = "ChartLineal"
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub tabGlobal_GotFocus(sender As Object, e As RoutedEventArgs) Handles tabGlobal.GotFocus
        Try
            ' In QC mode currentChart is left unchanged, so ApplyFilter uses whichever chart was
            ' last chosen.
            If currentType = "RES" Then
                currentChart = "ChartGlobal"
            ElseIf currentType = "ERROR" Then
                currentChart = "ChartError"
            End If
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub tabService_GotFocus(sender As Object, e As RoutedEventArgs) Handles tabService.GotFocus
        Try
            currentChart = "ChartService"
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the global tab, which now shows the error chart, and hands the switch to
    ''' VerifycurrentType with "ERROR" instead of calling ApplyFilter directly.
    ''' </summary>
    Private Sub tabErrors_GotFocus(sender As Object, e As RoutedEventArgs) Handles tabErrors.GotFocus
        Try
            currentChart = "ChartError"
            tabGlobal.IsSelected = True
            VerifycurrentType("ERROR")
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub tabQCRanges_GotFocus(sender As Object, e As RoutedEventArgs) Handles tabQCRanges.GotFocus
        Try
            currentChart = "ChartQCRanges"
            ' Selects its own tab so that focus and selection agree, then asks VerifycurrentType
            ' to switch to QC mode.
            tabQCRanges.IsSelected = True
            VerifycurrentType("QC")
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click on a filter control clears that one criterion and runs the filter again. The
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub cmbAnalyzers_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbAnalyzers.MouseRightButtonDown
        Try
            cmbAnalyzers.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbControl_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbControl.MouseRightButtonDown
        Try
            cmbControl.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the level also disables the TabLJ tab and sends the view back to the QC ranges
    ''' chart, so TabLJ cannot stay selected without a level.
    ''' </summary>
    Private Sub cmbLevel_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbLevel.MouseRightButtonDown
        Try
            cmbLevel.Text = ""
            currentChart = "ChartQCRanges"
            TabLJ.IsEnabled = False
            tabQCRanges.IsSelected = True
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbOperators_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbOperators.MouseRightButtonDown
        Try
            cmbOperators.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbPatients_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbPatients.MouseRightButtonDown
        Try
            cmbPatients.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the period also clears both times, so the time fields never keep a window without a
    ''' period.
    ''' </summary>
    Private Sub cmbPeriods_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbPeriods.MouseRightButtonDown
        Try
            cmbPeriods.Text = ""
            timFrom.SelectedTime = Nothing
            timTo.SelectedTime = Nothing
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbReactive_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbReactive.MouseRightButtonDown
        Try
            cmbReactive.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbSections_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbSections.MouseRightButtonDown
        Try
            cmbSections.Text = ""
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no service chosen, the service tab is disabled, and RES and ERROR fall back to the
    ''' global tab with their own chart. The empty QC case keeps the current chart and tab.
    ''' </summary>
    Private Sub cmbServices_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles cmbServices.MouseRightButtonDown
        Try
            cmbServices.Text = ""
            tabService.IsEnabled = False
            Select Case currentType
                Case "RES"
                    currentChart = "ChartGlobal"
                    tabGlobal.IsSelected = True
                Case "QC"
                Case "ERROR"
                    currentChart = "ChartError"
                    tabGlobal.IsSelected = True
            End Select
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' InitializeResults(SEC_id_section) is called before ApplyFilter, so the filter runs on
    ''' whatever state InitializeResults leaves. datTo_MouseRightButtonDown uses the same order.
    ''' </summary>
    Private Sub datFrom_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles datFrom.MouseRightButtonDown
        Try
            datFrom.SelectedDate = Nothing
            InitializeResults(SEC_id_section)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub datTo_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles datTo.MouseRightButtonDown
        Try
            datTo.SelectedDate = Nothing
            InitializeResults(SEC_id_section)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub timFrom_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles timFrom.MouseRightButtonDown
        Try
            timFrom.SelectedTime = Nothing
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub timTo_MouseRightButtonDown(sender As Object, e As MouseButtonEventArgs) Handles timTo.MouseRightButtonDown
        Try
            timTo.SelectedTime = Nothing
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Clears the times and every combo filter. The date pickers datFrom and datTo are not cleared
    ''' here.
    ''' </summary>
    Private Sub btnResetFilters_Click(sender As Object, e As RoutedEventArgs) Handles btnResetFilters.Click
        Try
            timFrom.SelectedTime = Nothing
            timTo.SelectedTime = Nothing
            cmbPeriods.Text = ""
            cmbSections.Text = ""
            cmbServices.Text = ""
            cmbAnalyzers.Text = ""
            cmbOperators.Text = ""
            cmbPatients.Text = ""
            cmbReactive.Text = ""
            cmbControl.Text = ""
            cmbLevel.Text = ""
            ' Order matters: InitializeResults comes first, ShowTabs then restores the tabs and
            ' columns for the current mode (and clears the QC combos again outside QC), and
            ' ApplyFilter runs last so it sees the final state.
            InitializeResults(SEC_id_section)
            ShowTabs()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, "All filters reseted")
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the section load again without touching any filter, then runs the filter again, so the
    ''' current criteria apply to the refreshed data.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As RoutedEventArgs) Handles btnRefresh.Click
        Try
            InitializeResults(SEC_id_section)
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, "Results list refreshed")
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. Focus comes before selection, so if the tab can take
    ''' focus, tabErrors_GotFocus has already switched to error mode by the time the tab is marked
    ''' selected.
    ''' </summary>
    Private Sub btnErrors_Click(sender As Object, e As RoutedEventArgs)
        Try
            tabErrors.Focus()
            tabErrors.IsSelected = True
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, "Errors showed")
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a report from what the grid holds at the moment, adds the filters, statistics,
    ''' headers and translated column captions, and opens it in a viewer.
    ''' </summary>
    Private Sub btnShowReport_Click(sender As Object, e As RoutedEventArgs) Handles btnShowReport.Click
        Try
            Dim rptObj As Results_report = New Results_report
            ' OfType keeps only the GG_results items in griResults.Items and skips any others.
            ' They are placed in a new ObservableCollection, so later changes to the grid do not
            ' change the report's collection.
            rptObj.DataSource = New Collections.ObjectModel.ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))
            ' grabamos los filtros para mostrarlos en el reporte
            rptObj.txtFilters.Value = CrearstrFilter()
            ' comprobamos si se ha mostrado algo en pantalla y añadimos las estadisticas
            rptObj.txtStatistics.Value = RecogerEstadisticas()
            ' The logo is set only when the logged-in user has one, so the report's own logo value
            ' is kept otherwise.
            If MainWindow.logedUser.USE_logo IsNot Nothing Then
                rptObj.logo.Value = MainWindow.logedUser.USE_logo
            End If
            ' Header texts are read through MainWindow.GetVariable from the "General" group with
            ' the keys Header1 and Header2.
            rptObj.cabecera1.Value = MainWindow.GetVariable("General", "Header1")
            rptObj.cabecera2.Value = MainWindow.GetVariable("General", "Header2")
            rptObj.txtAnalyzer.Value = My.Resources.Resource.msg_Analyzer
            rptObj.txtDate.Value = My.Resources.Resource.msg_Date
            rptObj.txtHigh.Value = My.Resources.Resource.msg_High
            rptObj.txtHour.Value = My.Resources.Resource.msg_Hour
            rptObj.txtLow.Value = My.Resources.Resource.msg_Low
            rptObj.txtOperator.Value = My.Resources.Resource.msg_Operator
            rptObj.txtPatient.Value = My.Resources.Resource.msg_Patient
            rptObj.txtResult.Value = My.Resources.Resource.msg_Result
            rptObj.txtService.Value = My.Resources.Resource.msg_Service
            ' The word between the page numbers follows the interface language.
            If My.Resources.Resource.Culture?.TwoLetterISOLanguageName = "es" Then
                ' The search text includes the double quotes, so it only matches a quoted " of "
                ' literal inside the page-info expression. If Culture is Nothing, ?. gives
                ' Nothing, which does not equal "es", so no replacement is made.
                rptObj.pageInfoTextBox.Value = Replace(rptObj.pageInfoTextBox.Value, """ of """, """ de """)
            End If
            ' The viewer gets the fully built report object and is opened with Show.
            Dim rptViewer As New ReportViewer(rptObj)
            rptViewer.Show()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

#End Region

End Class
