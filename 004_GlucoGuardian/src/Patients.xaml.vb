' Shows one patient's glucose results. A carousel lists patients, and choosing one loads that
' patient's results into a view that a grid, a data form and a point chart all share. The data
' form edits a result through combo boxes that copy the chosen section, service, patient or
' analyzer into the current result. Committing an edit inserts or updates the database row, and a
' delete runs only after the user confirms it. lstResults is the shared state: GetPatientInfo
' rebuilds it and then calls DrawPatientResults, which reads it, so that order must be kept. Each
' handler catches its own exceptions and passes the current method name to ExceptionManagement.
Option Explicit On

Imports Telerik.Windows
Imports GlucoGuardian_DAO
Imports System.Collections.ObjectModel
Imports System.Windows
Imports Telerik.Windows.Controls
Imports System.Windows.Media
Imports System.ComponentModel

Public Class Patients

#Region "Declarations"
    ''' <summary>
    ''' Replaced on every patient change. griResults and frmResults are given the same instance, so
    ''' an edit made through the form shows in the grid without another query, and the chart reads
    ''' the same items.
    ''' </summary>
    Private lstResults As ICollectionView
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub 'New
#End Region

#Region "Form's events"
    Private Sub Patients_Loaded(sender As Object, e As RoutedEventArgs) Handles MyBase.Loaded
        Try
            ' Both filter and order arguments are empty strings; whatever GetPatients returns for
            ' them becomes the carousel list.
            carPatients.ItemsSource = GlucoGuardian_DAO.DAO.GetPatients("", "")
            ' Selects the first patient so results are visible at start. With no patients,
            ' Items(0) throws, the Catch reports it, and the grid and chart stay unfilled.
            carPatients.SelectedItem = carPatients.Items(0)
            GetPatientInfo()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub '.Patients_Loaded

    ''' <summary>
    ''' Each change of carousel patient reloads that patient's results and redraws the chart through
    ''' GetPatientInfo.
    ''' </summary>
    Private Sub carPatients_SelectionChanged(sender As Object, e As SelectionChangeEventArgs) Handles carPatients.SelectionChanged
        Try
            GetPatientInfo()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub '.carPatients_SelectionChanged

    ''' <summary>
    ''' Colours a text element by comparing a result with the low and high limits stored on that
    ''' same result. The sender is late-bound: its DataContext is taken from two Parent levels up
    ''' and must be a GG_results. Example with RES_low 70 and RES_high 110: 65 gets LowColor, 70 and
    ''' 110 get NormalColor, and 111 gets HighColor.
    ''' </summary>
    Private Sub GetResultColor(sender As Object, e As RoutedEventArgs)
        Dim objRESoriginal As New Business.Logic.Objects.GG_results
        Try
            'Get the original high and low values
            objRESoriginal = CType(sender.Parent.Parent.Datacontext, Business.Logic.Objects.GG_results)

            ' A zero result with a non-empty incidence is shown in black, not judged against the
            ' limits. In VB a Nothing incidence compares equal to "", so a zero with no incidence
            ' falls through to the numeric checks. And evaluates both sides.
            If objRESoriginal.RES_result = 0 And objRESoriginal.RES_incidence <> "" Then
                sender.Foreground = Brushes.Black
            ElseIf objRESoriginal.RES_result < objRESoriginal.RES_low Then
                ' The colour string from GetVariable goes through ColorConverter. A string that
                ' cannot be parsed throws, the Catch takes it, and the foreground is left as it
                ' was.
                sender.Foreground = New SolidColorBrush(CType(ColorConverter.ConvertFromString(GetVariable("General", "LowColor")), Color))
            ElseIf objRESoriginal.RES_result >= objRESoriginal.RES_low And objRESoriginal.RES_result <= objRESoriginal.RES_high Then
                sender.Foreground = New SolidColorBrush(CType(ColorConverter.ConvertFromString(GetVariable("General", "NormalColor")), Color))
            ElseIf objRESoriginal.RES_result > objRESoriginal.RES_high Then
                sender.Foreground = New SolidColorBrush(CType(ColorConverter.ConvertFromString(GetVariable("General", "HighColor")), Color))
            End If

        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try

    End Sub '.GetResultColor

#End Region

#Region "Chart"
    ''' <summary>
    ''' Loads the selected patient's results for test 1 of type RES, newest date first. For patient
    ''' id 42 the filter reads "GG_tests.TES_id_test=1 AND RES_type='RES' AND
    ''' GG_patients.PAT_id_patient=42". With no selected patient, objPAT is Nothing, the first
    ''' member access throws, and the Catch reports it.
    ''' </summary>
    Private Sub GetPatientInfo()
        Try
            Dim objPAT As New Business.Logic.Objects.GG_patients

            objPAT = CType(carPatients.SelectedItem, Business.Logic.Objects.GG_patients)

            ' The DAO list is copied into an ObservableCollection and wrapped in a
            ' QueryableCollectionView, so the grid and form work on this view rather than on the
            ' DAO result.
            lstResults = New Telerik.Windows.Data.QueryableCollectionView(New ObservableCollection(Of Business.Logic.Objects.GG_results)(GlucoGuardian_DAO.DAO.GetResults("GG_tests.TES_id_test=1 AND RES_type='RES' AND GG_patients.PAT_id_patient=" & CType(objPAT.PAT_id_patient, String), "RES_date DESC")))
            ' The label reads "Surname, Name  [history number]", with two spaces before the
            ' bracket. It also becomes the chart title.
            lblPatient.Content = objPAT.PAT_surname & ", " & objPAT.PAT_name & "  [" & objPAT.PAT_history_number & "]"

            ' Both controls share lstResults, so moving or editing the current item in one is seen
            ' by the other.
            griResults.ItemsSource = lstResults
            frmResults.ItemsSource = lstResults

            griResults.Rebind()

            'Draw the patient chart
            DrawPatientResults()

        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the chart from lstResults. An empty view gives a chart with only a title and the
    ''' no-data message. Otherwise it configures a GG_charts with three series: two horizontal
    ''' reference lines and the patient's points. Each series appends one entry to namesSeries,
    ''' typesSeries, pointSeries, seriesColors, lstResults, showTooltipSeries and tooltipSeries, and
    ''' two to lstPointRanges, so these lists stay aligned by series position.
    ''' </summary>
    Private Sub DrawPatientResults()
        Try
            Dim newChart As New ChartCreator.GG_charts
            newChart.chartTheme = ChartCreator.GG_charts.chartThemes.Office_Silver
            newChart.titleChart = CType(lblPatient.Content, String)

            ' Clearing ItemsSource keeps the previous patient's points from remaining under the
            ' new title.
            If lstResults.IsEmpty Then
                Dim titleChartTitle As New Telerik.Windows.Controls.Charting.ChartTitle
                titleChartTitle.Content = lblPatient.Content

                'Draw empty chart with just the patient name as title
                chaPatientResults.DefaultView.ChartTitle = titleChartTitle
                chaPatientResults.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
                chaPatientResults.ItemsSource = Nothing
            Else

                ' RES_date is read as Object, so Max, Min and the later AddDays calls are
                ' late-bound. Results from 3 to 10 March give firstDate 2 March and lastDate 11
                ' March, a one-day margin on each side.
                Dim datMaxDate As Object = (From lstResult In lstResults Select lstResult.RES_date).Max
                Dim datMinDate As Object = (From lstResult In lstResults Select lstResult.RES_date).Min

                newChart.axisXIsDate = True
                newChart.XAutoRange = False
                newChart.YAutoRange = False
                newChart.AxisXMaxValue = ""
                newChart.AxisXMinValue = ""
                ' The Y axis is fixed rather than auto-ranged: 0 to 600 in steps of 100, which
                ' gives seven labels, 0 to 600.
                newChart.AxisYMaxValue = "600"
                newChart.AxisYMinValue = "0"
                ' The X step comes from CalculateStep over the first and last result dates, not
                ' from a fixed number of days.
                newChart.AxisXStep = CInt(ChartCreator.GG_charts.CalculateStep(CDate(datMinDate), CDate(datMaxDate)))
                newChart.AxisYStep = 100
                newChart.firstDate = CDate(datMinDate.AddDays(-1))
                newChart.lastDate = CDate(datMaxDate.AddDays(1))

                ' The chart control is handed to the creator here, and the chart returned by
                ' DrawChart is later assigned back to the same field.
                newChart.currentChart = chaPatientResults
                newChart.labelFormat = "dd/MM/yy"
                newChart.labelRotationAngle = 0
                newChart.showLegend = False
                newChart.showLinesAxisX = False
                newChart.showLinesAxisY = False
                newChart.noDataString = My.Resources.Resource.msg_NoData
                newChart.legendPosition = ChartCreator.GG_charts.legendPositions.bottom
                newChart.propertyAxisX = "RES_date"
                newChart.propertyAxisY = "RES_result"
                newChart.chartType = ChartCreator.GG_charts.chartTypes.points
                newChart.titleLegend = ""
                newChart.titleChart = CType(lblPatient.Content, String)

                ' ---- Horizontal lines in chart ----
                Dim lstValueSeries1 As New List(Of Double)

                'Serie 1: minimum result value
                newChart.namesSeries.Add("")
                ' First reference line: a horizontal range at the GLU_min setting in LowColor.
                ' SaveResult stores this same setting as RES_low on manual results, so the line
                ' matches the limit used when colouring those results.
                newChart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                newChart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                newChart.seriesColors.Add(CType(ColorConverter.ConvertFromString(GetVariable("General", "LowColor")), Color))
                lstValueSeries1.Add(CDbl(GetVariable("Test", "GLU_min")))
                newChart.lstValues.Add(lstValueSeries1)
                ' The reference series get no result data; only the third series is given
                ' lstResults.
                newChart.lstResults.Add(Nothing)
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.showTooltipSeries.Add(False)
                newChart.tooltipSeries.Add("")

                Dim lstValueSeries2 As New List(Of Double)

                'Serie 2: maximum result value
                newChart.namesSeries.Add("")
                ' Second reference line: a horizontal range at GLU_max in HighColor, the same
                ' setting SaveResult stores as RES_high.
                newChart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                newChart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                newChart.seriesColors.Add(CType(ColorConverter.ConvertFromString(GetVariable("General", "HighColor")), Color))
                lstValueSeries2.Add(CDbl(GetVariable("Test", "GLU_max")))
                newChart.lstValues.Add(lstValueSeries2)
                newChart.lstResults.Add(Nothing)
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.showTooltipSeries.Add(False)
                newChart.tooltipSeries.Add("")

                ' ---- Patient's results in chart ----
                Dim lstValueSeries3 As New List(Of Double)
                newChart.namesSeries.Add("")
                ' Third series: the patient's results as black circles, with RES_date on the X
                ' axis and RES_result on the Y axis as set above.
                newChart.typesSeries.Add(ChartCreator.GG_charts.serie.results)
                newChart.pointSeries.Add(ChartCreator.GG_charts.point.circle)
                newChart.seriesColors.Add(Colors.Black)
                lstValueSeries3.Add(0)
                ' The view's items are passed as IEnumerable(Of Object) through Cast.
                newChart.lstResults.Add(lstResults.Cast(Of Object))
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.lstPointRanges.Add(New Business.Logic.Objects.GG_results)
                newChart.showTooltipSeries.Add(True)
                ' Tooltip template with #-prefixed placeholders and formats in braces: RES_date,
                ' RES_hour, Y, PAT_history_number and SER_description. The unit comes from the
                ' first test with id 1. If no such test exists, indexing (0) throws and the whole
                ' chart is skipped by the Catch.
                Dim tooltipSeries3 As String = My.Resources.Resource.msg_Date & ": #RES_date{dd/MM/yyyy}" & ControlChars.NewLine & _
                                                My.Resources.Resource.msg_Hour & ": #RES_hour{HH:mm:ss}" & ControlChars.NewLine & _
                                                My.Resources.Resource.msg_Result & ": #Y{##0.##} " & DAO.GetTests("TES_id_test=1", "")(0).UNI_description & ControlChars.NewLine & _
                                                My.Resources.Resource.msg_Patient & ": #PAT_history_number" & ControlChars.NewLine & _
                                                My.Resources.Resource.msg_Service & ": #SER_description"
                newChart.tooltipSeries.Add(tooltipSeries3)

                ' The chart returned by DrawChart replaces the field, and Rebind refreshes it.
                chaPatientResults = newChart.DrawChart()
                chaPatientResults.Rebind()
            End If
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub
#End Region

#Region "Editable Combos"
    ''' <summary>
    ''' Copies both the id and the description of the chosen section into the form's current result,
    ''' so the grid shows the new description at once. Closing the drop-down with nothing selected
    ''' leaves the result unchanged. Nothing reaches the database until the form commits.
    ''' </summary>
    Private Sub cmbSections_DropDownClosed(sender As Object, e As EventArgs)
        Try
            If CType(sender, RadComboBox).SelectedItem Is Nothing Then
                Exit Sub
            End If
            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SEC_id_section = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_sections).SEC_id_section
            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SEC_description = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_sections).SEC_description

            ' The grid is rebound so it shows the changed description.
            griResults.Rebind()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the section combo with every section returned by GetSections and shows the current
    ''' result's section description as text. The combo's item type is GG_sections, which the
    ''' DropDownClosed handler relies on in its cast.
    ''' </summary>
    Private Sub cmbSections_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim theComboBox As New Telerik.Windows.Controls.RadComboBox
            theComboBox = CType(sender, Telerik.Windows.Controls.RadComboBox)
            theComboBox.DisplayMemberPath = "SEC_description"
            theComboBox.ItemsSource = GlucoGuardian_DAO.DAO.GetSections("", "")
            theComboBox.Text = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SEC_description
            theComboBox.SelectedItem = griResults.SelectedItem
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the section combo, for the service id and description. Both fields are
    ''' written so the grid and the SQL see the same choice.
    ''' </summary>
    Private Sub cmbServices_DropDownClosed(sender As Object, e As EventArgs)
        Try
            If CType(sender, RadComboBox).SelectedItem Is Nothing Then
                Exit Sub
            End If

            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SER_id_service = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_services).SER_id_service
            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SER_description = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_services).SER_description

            griResults.Rebind()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the service combo with every service and shows the current result's service
    ''' description.
    ''' </summary>
    Private Sub cmbServices_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim theComboBox As New Telerik.Windows.Controls.RadComboBox
            theComboBox = CType(sender, Telerik.Windows.Controls.RadComboBox)
            theComboBox.DisplayMemberPath = "SER_description"
            theComboBox.ItemsSource = GlucoGuardian_DAO.DAO.GetServices("", "")
            theComboBox.Text = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).SER_description
            theComboBox.SelectedItem = griResults.SelectedItem
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reassigns the result to another patient by id and history number. After a commit,
    ''' GetPatientInfo reloads for the carousel patient, so a result moved to another patient leaves
    ''' this list and chart.
    ''' </summary>
    Private Sub cmbPatients_DropDownClosed(sender As Object, e As EventArgs)
        Try
            If CType(sender, RadComboBox).SelectedItem Is Nothing Then
                Exit Sub
            End If

            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).PAT_id_patient = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_patients).PAT_id_patient
            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).PAT_history_number = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_patients).PAT_history_number

            griResults.Rebind()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the patient combo from GetPatients and shows history numbers rather than names.
    ''' </summary>
    Private Sub cmbPatients_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim theComboBox As New Telerik.Windows.Controls.RadComboBox
            theComboBox = CType(sender, Telerik.Windows.Controls.RadComboBox)
            theComboBox.DisplayMemberPath = "PAT_history_number"
            theComboBox.ItemsSource = GlucoGuardian_DAO.DAO.GetPatients("", "")
            theComboBox.Text = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).PAT_history_number
            theComboBox.SelectedItem = griResults.SelectedItem
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen analyzer's id and factory number into the current result, then rebinds the
    ''' grid.
    ''' </summary>
    Private Sub cmbAnalyzers_DropDownClosed(sender As Object, e As EventArgs)
        Try
            If CType(sender, RadComboBox).SelectedItem Is Nothing Then
                Exit Sub
            End If

            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).ANA_id_analyzer = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_analyzers).ANA_id_analyzer
            CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).ANA_factory_number = CType(CType(sender, RadComboBox).SelectedItem, Business.Logic.Objects.GG_analyzers).ANA_factory_number

            griResults.Rebind()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the analyzer combo from GetAnalyzers and shows factory numbers.
    ''' </summary>
    Private Sub cmbAnalyzers_Loaded(sender As Object, e As RoutedEventArgs)
        Try
            Dim theComboBox As New Telerik.Windows.Controls.RadComboBox
            theComboBox = CType(sender, Telerik.Windows.Controls.RadComboBox)
            theComboBox.DisplayMemberPath = "ANA_factory_number"
            theComboBox.ItemsSource = GlucoGuardian_DAO.DAO.GetAnalyzers("", "")
            theComboBox.Text = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results).ANA_factory_number
            theComboBox.SelectedItem = griResults.SelectedItem
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub
#End Region

#Region "Form's events"
    ''' <summary>
    ''' Only a Commit saves. Any other edit action leaves the database untouched.
    ''' </summary>
    Private Sub frmResults_EditEnded(sender As Object, e As Telerik.Windows.Controls.Data.DataForm.EditEndedEventArgs) Handles frmResults.EditEnded
        Try
            If e.EditAction = Telerik.Windows.Controls.Data.DataForm.EditAction.Commit Then
                'Save the data in DB if the user presses the OK button in the DataForm
                SaveResult()
            End If

        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses insert or update by RES_id_result: 0 means a row not yet stored. An insert sets
    ''' barcode 'MANUAL', the current time, test 1, type RES, the logged-in user, and low and high
    ''' limits from GLU_min and GLU_max. An update changes only section, service, patient, result
    ''' and analyzer, so date, test, type and limits keep their stored values.
    ''' </summary>
    Private Sub SaveResult()
        Try
            If frmResults.CurrentItem Is Nothing Then
                Exit Sub
            End If

            Dim objRESoriginal As New Business.Logic.Objects.GG_results
            objRESoriginal = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results)

            If objRESoriginal.RES_id_result = 0 Then
                'Insert a new result
                objRESoriginal.RES_low = CInt(GetVariable("Test", "GLU_min"))
                objRESoriginal.RES_high = CInt(GetVariable("Test", "GLU_max"))
                Dim strSQL() As String = {"INSERT INTO GG_results (RES_barcode,PAT_id_patient,RES_date,SEC_id_section,SER_id_service,ANA_id_analyzer,RES_result,TES_id_test,RES_high,RES_low,RES_type,RES_operator) VALUES('MANUAL',",
                                          CType(objRESoriginal.PAT_id_patient, String) & ",'",
                                          Format(Now, "yyyyMMdd HH:mm:ss"), "',",
                                          CType(objRESoriginal.SEC_id_section, String), ",",
                                          CType(objRESoriginal.SER_id_service, String), ",",
                                          CType(objRESoriginal.ANA_id_analyzer, String), ",",
                                          CType(objRESoriginal.RES_result, String), ",",
                                          "1,",
                                          CType(objRESoriginal.RES_high, String), ",",
                                          CType(objRESoriginal.RES_low, String), ",",
                                          "'RES','", _
                                          Replace(logedUser.USE_login, "'", "''"), "')"}
                ' The array pieces are joined with no separator, so each piece carries its own
                ' commas and quotes.
                DAO.ExecuteSQL(String.Concat(strSQL))
                SaveLog(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), "Inserted result, patient: " & objRESoriginal.PAT_history_number & ", value: " & objRESoriginal.RES_result)
            Else
                'Update an existing result
                Dim strSQL() As String = {"UPDATE GG_results SET", _
                                          " SEC_id_section=", CType(objRESoriginal.SEC_id_section, String), _
                                          ",SER_id_service=", CType(objRESoriginal.SER_id_service, String), _
                                          ",PAT_id_patient=", CType(objRESoriginal.PAT_id_patient, String), _
                                          ",RES_result=", CType(objRESoriginal.RES_result, String), _
                                          ",ANA_id_analyzer=", CType(objRESoriginal.ANA_id_analyzer, String), _
                                          " WHERE RES_id_result=", CType(objRESoriginal.RES_id_result, String)}
                DAO.ExecuteSQL(String.Concat(strSQL))
                SaveLog(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), "Updated result, patient: " & objRESoriginal.PAT_history_number & ", RES_id_result: " & objRESoriginal.RES_id_result)
            End If

            griResults.Rebind()
            ' Rebuilds the view from the database. This gives a newly inserted row its real id and
            ' redraws the chart with the saved values.
            GetPatientInfo()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Always cancels the form's own delete, so removal happens only through the steps below, after
    ''' confirmation. Choosing Cancel in the message box leaves both the grid and the database
    ''' unchanged.
    ''' </summary>
    Private Sub frmResults_DeletingItem(sender As Object, e As CancelEventArgs) Handles frmResults.DeletingItem
        Try
            e.Cancel = True

            If MsgBox(My.Resources.Resource.msg_AreYouSure, vbOKCancel) = vbOK Then
                Dim objRESoriginal As New Business.Logic.Objects.GG_results

                objRESoriginal = CType(frmResults.CurrentItem, Business.Logic.Objects.GG_results)

                'Remove the result from the grid view
                griResults.Items.Remove(objRESoriginal)

                DAO.ExecuteSQL("DELETE FROM GG_results WHERE RES_id_result=" & CType(objRESoriginal.RES_id_result, String))
                SaveLog(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), "Deleted result, RES_id_result: " & objRESoriginal.RES_id_result)
            End If
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod.Name.ToString(), ex)
        End Try
    End Sub
#End Region

End Class
