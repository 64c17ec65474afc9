' Page code that reacts to the date, time, test and period pickers on the results page and draws
' the global and per-service result charts. Each filter handler checks that the picker has a
' value, logs the choice and then calls ApplyFilter. Date changes and switches between result and
' QC tests also rerun InitializeResults and InitializeCombos. Both chart methods read the rows
' currently in griResults and fill a GG_charts object's parallel per-series lists before calling
' DrawChart and rebinding the page's chart control.
Imports Telerik.Windows.Controls.Charting
Imports System.Windows.Media
Imports GlucoGuardian.ChartCreator.GG_charts
Imports GlucoGuardian.ChartCreator

Partial Public Class Results
    Inherits System.Windows.Controls.Page

#Region "Fields"

#End Region

#Region "Filters"

    Private Sub datFrom_DropDownClosed(sender As Object, e As System.Windows.RoutedEventArgs) Handles datFrom.DropDownClosed
        Try

            ' Closing the drop-down without picking a date leaves SelectedDate empty, so nothing
            ' is reloaded or logged.
            If datFrom.SelectedDate Is Nothing Then Exit Sub

            ' Unlike the time pickers, a date change reruns InitializeResults for the current
            ' section before filtering and rebuilds the combos afterwards.
            InitializeResults(SEC_id_section)
            ' The leading space inside the format string ends up in the log text, giving "date:
            ' 05/03/2024" style output with two spaces.
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Date from filtered, date: " & Format(datFrom.SelectedDate, " dd/MM/yyyy"))
            ApplyFilter()
            InitializeCombos()

        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
    Private Sub datTo_DropDownClosed(sender As Object, e As System.Windows.RoutedEventArgs) Handles datTo.DropDownClosed
        Try

            If datTo.SelectedDate Is Nothing Then Exit Sub

            InitializeResults(SEC_id_section)
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Date to filtered, date: " & Format(datTo.SelectedDate, " dd/MM/yyyy"))
            ApplyFilter()
            InitializeCombos()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
    Private Sub timFrom_DropDownClosed(sender As Object, e As System.Windows.RoutedEventArgs) Handles timFrom.DropDownClosed
        Try
            If timFrom.SelectedTime Is Nothing Then Exit Sub
            ' TimeSpan custom formats need the colon escaped as "\:", so 8 h 30 min is logged as
            ' "08:30".
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Time from filtered, time: " & Format(timFrom.SelectedTime, "hh\:mm"))
            ' Time bounds only refilter the already loaded results; InitializeResults and
            ' InitializeCombos are not called here.
            ApplyFilter()

        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub timTo_DropDownClosed(sender As Object, e As System.Windows.RoutedEventArgs) Handles timTo.DropDownClosed
        Try
            If timTo.SelectedTime Is Nothing Then Exit Sub
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Time to filtered, time: " & Format(timTo.SelectedTime, "hh\:mm"))
            ApplyFilter()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbResultsTests_DropDownClosed(sender As Object, e As System.EventArgs) Handles cmbResultsTests.DropDownClosed
        Try
            ' The rest reads SelectedItem through the late-bound sender, so an empty selection
            ' must stop here.
            If cmbResultsTests.SelectedItem Is Nothing Then Exit Sub

            ' The outer results tab is selected first so that the inner global tab selected below
            ' belongs to the visible tab.
            Me.tabResults.IsSelected = True
            currentTest = sender.SelectedItem.TES_id_test
            ' Ranges come from a variable in the "Test" group whose name is the test name plus
            ' "_ranges", so a test named "Glucose" uses "Glucose_ranges".
            MOD_GG_utils.InitializeRanges(GetVariable("Test", sender.SelectedItem.TES_name & "_ranges"))
            Me.tabGlobal.IsSelected = True
            ' currentChart holds the name of the chart method to use, here ChartGlobal in this
            ' file.
            currentChart = "ChartGlobal"
            VerifycurrentType("RES")
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Getting test results, test: " & sender.SelectedItem.TES_name)
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbQCTests_DropDownClosed(sender As Object, e As System.EventArgs) Handles cmbQCTests.DropDownClosed
        Try
            If cmbQCTests.SelectedItem Is Nothing Then Exit Sub
            Me.tabQC.IsSelected = True
            currentTest = sender.SelectedItem.TES_id_test
            MOD_GG_utils.InitializeRanges(GetVariable("Test", sender.SelectedItem.TES_name & "_ranges"))
            ' QC tests go to the QC ranges chart and set the page mode to "QC" instead of "RES".
            currentChart = "ChartQCRanges"
            Me.tabQCRanges.IsSelected = True
            VerifycurrentType("QC")
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Getting test qc, test: " & sender.SelectedItem.TES_name)
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads results and combos only when the mode actually changes, then always refilters.
    ''' Picking two result tests in a row reloads once and only refilters the second time.
    ''' </summary>
    Private Sub VerifycurrentType(strType As String)
        Try
            If currentType <> strType Then
                currentType = strType
                InitializeResults(SEC_id_section)
                InitializeCombos()
            End If
            ApplyFilter()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbPeriods_DropDownClosed(sender As Object, e As System.EventArgs) Handles cmbPeriods.DropDownClosed
        Dim stim As String
        Dim etim As String
        Try

            ' Stops when nothing is selected, because the casts below would otherwise fail.
            If cmbPeriods.SelectedItem Is Nothing Then Exit Sub
            stim = ""
            etim = ""
            stim = DirectCast(cmbPeriods.SelectedItem, Business.Logic.Objects.GG_periods).PER_start_hour
            etim = DirectCast(cmbPeriods.SelectedItem, Business.Logic.Objects.GG_periods).PER_end_hour
            ' CDate on a time-only string such as "08:30" gives 1 January 0001 at 08:30, so its
            ' Ticks equal the time of day and the TimeSpan becomes 08:30.
            timFrom.SelectedTime = New TimeSpan(CDate(stim).Ticks)
            timTo.SelectedTime = New TimeSpan(CDate(etim).Ticks)
            SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Filtering period: " & cmbPeriods.SelectedItem.PER_name)

            ' Setting SelectedTime in code does not pass through the time pickers' DropDownClosed
            ' handlers, so the filter is applied here directly.
            ApplyFilter()
        Catch ex As Exception
            ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

#End Region

#Region "Charts"
    Sub ChartGlobal()

        ' With no rows in the grid, only the title and the no-data message are set and the data
        ' source is cleared; no chart is built.
        If griResults.Items.Count = 0 Then

            Dim tt As New Telerik.Windows.Controls.Charting.ChartTitle
            tt.Content = My.Resources.Resource.msg_Global
            chaGlobal.DefaultView.ChartTitle = tt
            chaGlobal.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            chaGlobal.ItemsSource = Nothing
        Else
            Dim newList As New System.Collections.ObjectModel.ObservableCollection(Of Business.Logic.Objects.GG_results)
            Dim gColors As Color
            ' Copies only the GG_results rows currently in the grid, so the chart follows whatever
            ' ApplyFilter left visible.
            newList = New System.Collections.ObjectModel.ObservableCollection(Of Business.Logic.Objects.GG_results)(griResults.Items.OfType(Of Business.Logic.Objects.GG_results))
            Try

                ' One group per service description, in alphabetical order; each group becomes one
                ' stacked series below.
                Dim groupedByPeriod = From did In newList
                                      Order By did.SER_description
                                      Group By did.SER_description Into g = Group
                                      Order By SER_description
                Dim objChart As New GG_charts

                objChart.chartTheme = chartThemes.Office_Silver
                objChart.axisXIsDate = False
                ' The axis limits are left at "0" while XAutoRange and YAutoRange are set to True
                ' below.
                objChart.AxisXMaxValue = "0"
                objChart.AxisXMinValue = "0"
                objChart.AxisYMaxValue = "0"
                objChart.AxisYMinValue = "0"
                Dim dt As Date
                ' The X axis is not a date axis, so both dates stay at the default Date value.
                objChart.firstDate = dt
                objChart.lastDate = dt
                objChart.currentChart = chaGlobal
                ' Telerik label tokens: the series share as a percentage, followed by the raw Y
                ' value in parentheses.
                objChart.labelFormat = "#%{p} (#Y)"
                objChart.labelRotationAngle = 0
                objChart.showLegend = True
                objChart.showLinesAxisX = False

                objChart.showLinesAxisY = False

                objChart.noDataString = My.Resources.Resource.msg_NoData

                objChart.legendPosition = legendPositions.bottom
                objChart.categoryAxisX = "STA_name"
                objChart.propertyAxisX = ""
                objChart.propertyAxisY = "STA_total"

                objChart.chartType = chartTypes.bars
                ' The legend title adds the name of the current test, looked up in GG_tests by
                ' currentTest.
                objChart.titleLegend = My.Resources.Resource.msg_Global & " (" & GlucoGuardian_DAO.DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & ")"
                objChart.titleChart = My.Resources.Resource.msg_Global
                objChart.XAutoRange = True
                objChart.YAutoRange = True

                ' For each service, one count is computed per range. With 3 services and 4 ranges,
                ' this gives 3 series of 4 points, and namesAxisX receives the 4 range labels once
                ' per service, 12 entries in all.
                For Each entry In groupedByPeriod : Dim result As Long = 0
                    Dim lstDates As New List(Of StatisticsPresenter)
                    For Each rango In lstRanges : objChart.namesAxisX.Add(CStr(rango.RAN_min) & " - " & CStr(rango.RAN_max))

                        ' ResultsTotalCount is asked for the number of results of the current test
                        ' for this service whose values fall between the range bounds.
                        result = ResultsTotalCount(currentTest, entry.SER_description, rango.RAN_min, rango.RAN_max)

                        Dim stats As New StatisticsPresenter
                        stats.STA_name = CStr(rango.RAN_min) & " - " & CStr(rango.RAN_max)
                        stats.STA_total = result
                        lstDates.Add(stats)
                    Next

                    ' Every per-series list (lstResults, seriesColors, tooltips, names, types,
                    ' point shapes) gets exactly one entry per service, so index i describes the
                    ' same series in all of them.
                    objChart.lstResults.Add(lstDates.Cast(Of Object))

                    objChart.seriesColors.Add(gColors)

                    objChart.showTooltipSeries.Add(True)
                    objChart.tooltipSeries.Add(My.Resources.Resource.msg_Service & ": " & entry.SER_description)
                    ' lstPointRanges receives two empty entries per series, so it stays twice as
                    ' long as the other per-series lists.
                    objChart.lstPointRanges.Add(New StatisticsPresenter)
                    objChart.lstPointRanges.Add(New StatisticsPresenter)
                    objChart.namesSeries.Add(entry.SER_description)

                    ' Stacked 100% bars show each range's share of the service's total rather than
                    ' absolute heights.
                    objChart.typesSeries.Add(serie.stackedBars100)


                    objChart.pointSeries.Add(point.circle)

                Next
                ' DrawChart returns the configured chart, which replaces chaGlobal before it is
                ' rebound.
                chaGlobal = objChart.DrawChart
                chaGlobal.Rebind()
            Catch ex As Exception
                ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
            End Try
        End If
    End Sub
    Sub ChartService()

        ' Same empty-grid handling as ChartGlobal, using the service title.
        If griResults.Items.Count = 0 Then

            Dim tt As New Telerik.Windows.Controls.Charting.ChartTitle
            tt.Content = My.Resources.Resource.msg_Service
            chaService.DefaultView.ChartTitle = tt
            chaService.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            chaService.ItemsSource = Nothing
        Else
            Dim newList As New System.Collections.ObjectModel.ObservableCollection(Of Business.Logic.Objects.GG_results)
            Dim gColors As Color

            newList = New System.Collections.ObjectModel.ObservableCollection(Of Business.Logic.Objects.GG_results)(griResults.Items.OfType(Of Business.Logic.Objects.GG_results))
            Try
                Dim lstDates As New List(Of StatisticsPresenter)
                Dim objChart As New GG_charts
                objChart.chartTheme = chartThemes.Office_Silver
                objChart.axisXIsDate = False
                objChart.AxisXMaxValue = "0"
                objChart.AxisXMinValue = "0"
                objChart.AxisYMaxValue = "0"
                objChart.AxisYMinValue = "0"
                Dim dt As Date
                objChart.firstDate = dt
                objChart.lastDate = dt
                objChart.currentChart = chaService
                ' Pie labels show the category name with its count, for example "70 - 140 (12)".
                objChart.labelFormat = "#XCAT (#Y)"
                objChart.labelRotationAngle = 0
                objChart.showLegend = False
                objChart.showLinesAxisX = False

                objChart.showLinesAxisY = False

                objChart.noDataString = My.Resources.Resource.msg_NoData

                objChart.legendPosition = legendPositions.bottom
                objChart.categoryAxisX = "STA_name"
                objChart.propertyAxisX = ""
                objChart.propertyAxisY = "STA_total"

                objChart.chartType = chartTypes.pie
                objChart.titleLegend = ""

                objChart.titleChart = My.Resources.Resource.msg_Service & " " & cmbServices.Text

                objChart.XAutoRange = True
                objChart.YAutoRange = True
                Dim result As Long = 0

                ' A single pie series named after the service selected in cmbServices.
                objChart.namesSeries.Add(cmbServices.Text)

                ' In "ERROR" mode, slices count incidences; in any other mode, they count results
                ' per value range.
                If currentType = "ERROR" Then

                    ' Rows with an empty incidence are excluded, and each distinct incidence
                    ' becomes one slice in alphabetical order.
                    Dim groupedByPeriod = From did In newList Where did.RES_incidence <> ""
                                          Order By did.RES_incidence
                                          Group By did.RES_incidence Into g = Group
                                          Order By RES_incidence
                    For Each entry In groupedByPeriod
                        Dim incide = entry.RES_incidence
                        ' Counts by scanning the rows again, so incidences A, A, B give slices A =
                        ' 2 and B = 1.
                        result = (From st In newList Where st.RES_incidence = incide Select st).Count
                        Dim stats As New StatisticsPresenter
                        stats.STA_name = incide
                        stats.STA_total = result

                        objChart.namesAxisX.Add(incide)
                        ' One color entry per slice; in this branch, each one is the unassigned
                        ' gColors value.
                        objChart.seriesColors.Add(gColors)

                        lstDates.Add(stats)
                    Next
                    objChart.tooltipSeries.Add(My.Resources.Resource.msg_Errors)
                Else
                    For Each rango In lstRanges
                        ' The count is taken from the results of the current test for the service
                        ' named in cmbServices, per range.
                        result = ResultsTotalCount(currentTest, cmbServices.Text, rango.RAN_min, rango.RAN_max)
                        Dim stats As New StatisticsPresenter
                        stats.STA_name = CStr(rango.RAN_min) & " - " & CStr(rango.RAN_max)
                        stats.STA_total = result
                        ' Empty ranges are skipped so that slice labels, colors and data stay
                        ' aligned one to one, and zero-size slices are not drawn.
                        If result <> 0 Then
                            objChart.namesAxisX.Add(CStr(rango.RAN_min) & " - " & CStr(rango.RAN_max))
                            ' RAN_color is parsed by WPF's ColorConverter, accepting forms such as
                            ' "#FF0000" or named colors.
                            objChart.seriesColors.Add(ColorConverter.ConvertFromString(rango.RAN_color))
                            lstDates.Add(stats)
                        End If
                    Next
                    objChart.tooltipSeries.Add("#XCAT")
                End If

                ' The per-series lists each get one entry here because the pie has a single
                ' series.
                objChart.showTooltipSeries.Add(True)

                objChart.lstResults.Add(lstDates.Cast(Of Object))

                objChart.typesSeries.Add(serie.pie)
                objChart.pointSeries.Add(point.circle)
                objChart.lstPointRanges.Add(New StatisticsPresenter)
                objChart.lstPointRanges.Add(New StatisticsPresenter)
                ' As in ChartGlobal, the returned chart replaces chaService and is rebound.
                chaService = objChart.DrawChart
                chaService.Rebind()
            Catch ex As Exception
                ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
            End Try
        End If
    End Sub
#End Region

End Class
