' Rebuilds the results grid's filters from the page's filter controls, then refreshes the
' statistics and the current chart. Each drop-down handler logs the choice and calls ApplyFilter.
' ApplyFilter clears every descriptor on griResults and adds one for each active control, so
' filters never pile up across calls. Some handlers first change currentChart, SEC_id_section or
' tab state, and this must happen before ApplyFilter, because its last step, RefreshChart, reads
' currentChart to decide which chart method runs. Errors are passed to
' MainWindow.ExceptionManagement with the method name instead of propagating.
Imports GlucoGuardian_DAO
Imports GlucoGuardian.Business.Logic


Imports Telerik.Windows
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Data
Imports Telerik.Windows.Controls.Charting
Imports System.Windows.Threading

Partial Public Class Results
    Inherits System.Windows.Controls.Page


#Region "Filters Variables"
    'variable to filter the data coming

#End Region

#Region "Methods"

    ''' <summary>
    ''' Public entry point that recomputes the grid filter from scratch. Call it after any control
    ''' or shared field (currentType, SEC_id_section, currentChart) changes, so the grid, statistics
    ''' and chart reflect the new state.
    ''' </summary>
    Public Sub ApplyFilter()
        Try
            ' Starting from an empty collection makes the result depend only on the current
            ' control values, not on earlier calls.
            Me.griResults.FilterDescriptors.Clear()

            'we must set the TES_id_test filter
            Select Case currentType
                ' The test filter uses the combo that matches currentType, so switching type does
                ' not leave the other combo's test applied. Any other type, such as "ERROR", adds
                ' no test filter.
                Case "RES"
                    If Me.cmbResultsTests.SelectedItem IsNot Nothing Then
                        Me.griResults.FilterDescriptors.Add(New FilterDescriptor("TES_id_test", FilterOperator.IsEqualTo, Me.cmbResultsTests.SelectedItem.TES_id_test))
                    End If
                Case "QC"
                    If Me.cmbQCTests.SelectedItem IsNot Nothing Then
                        Me.griResults.FilterDescriptors.Add(New FilterDescriptor("TES_id_test", FilterOperator.IsEqualTo, Me.cmbQCTests.SelectedItem.TES_id_test))
                    End If
            End Select

            'one we have the tests, we must filter the hours
            Dim dat_hour_from_bottom As New DateTime
            Dim dat_hour_from_top As New DateTime

            ' A nullable TimeSpan with no value gives an empty string from ToString, so these
            ' comparisons test whether each picker has a time. If neither has one, no hour filter
            ' is added.
            If timFrom.SelectedTime.ToString <> "" And timTo.SelectedTime.ToString = "" Then
                ' The picked time is placed on today's date, so the comparison only matches
                ' RES_hour values that carry that same date part.
                dat_hour_from_bottom = New DateTime(Now.Year, Now.Month, Now.Day, timFrom.SelectedTime.Value.Hours, timFrom.SelectedTime.Value.Minutes, timFrom.SelectedTime.Value.Seconds)

                Dim FilterDescriptor1 As New FilterDescriptor("RES_hour", FilterOperator.IsGreaterThanOrEqualTo, dat_hour_from_bottom)
                Me.griResults.FilterDescriptors.Add(FilterDescriptor1)
            End If

            ' With only the upper picker set, rows up to and including that time pass.
            If timFrom.SelectedTime.ToString = "" And timTo.SelectedTime.ToString <> "" Then

                dat_hour_from_top = New DateTime(Now.Year, Now.Month, Now.Day, timTo.SelectedTime.Value.Hours, timTo.SelectedTime.Value.Minutes, timTo.SelectedTime.Value.Seconds)

                Dim FilterDescriptor2 As New FilterDescriptor("RES_hour", FilterOperator.IsLessThanOrEqualTo, dat_hour_from_top)

                Me.griResults.FilterDescriptors.Add(FilterDescriptor2)
            End If


            'if we select both hour, we must ask which one is the bottom and which one is top
            'for this reason, we must ask which one is the bottom, and then, switch value to top

            If timFrom.SelectedTime.ToString <> "" And timTo.SelectedTime.ToString <> "" Then
                ' Both bounds are built on today's date so they can be compared directly to detect
                ' a range that crosses midnight.
                dat_hour_from_bottom = New DateTime(Now.Year, Now.Month, Now.Day, timFrom.SelectedTime.Value.Hours, timFrom.SelectedTime.Value.Minutes, timFrom.SelectedTime.Value.Seconds)
                dat_hour_from_top = New DateTime(Now.Year, Now.Month, Now.Day, timTo.SelectedTime.Value.Hours, timTo.SelectedTime.Value.Minutes, timTo.SelectedTime.Value.Seconds)

                ' A start later than the end is treated as an overnight window. For example, from
                ' 22:00 to 06:00 becomes (22:00 to 23:59:59) Or (00:00:00 to 06:00).
                If dat_hour_from_bottom > dat_hour_from_top Then
                    'We must switch filters
                    Dim FirstFilter As New CompositeFilterDescriptor
                    FirstFilter.LogicalOperator = Telerik.Windows.Data.FilterCompositionLogicalOperator.Or
                    Dim SecondFilter As New CompositeFilterDescriptor
                    SecondFilter.LogicalOperator = Telerik.Windows.Data.FilterCompositionLogicalOperator.And

                    'Yesterday
                    SecondFilter.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsGreaterThanOrEqualTo, dat_hour_from_bottom))
                    ' Upper end of the evening part of the overnight window. A value after
                    ' 23:59:59 but before midnight, such as one with fractional seconds, falls
                    ' outside both parts.
                    SecondFilter.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsLessThanOrEqualTo, New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59)))

                    'Today
                    Dim ThirdFilter As New CompositeFilterDescriptor
                    ThirdFilter.LogicalOperator = Telerik.Windows.Data.FilterCompositionLogicalOperator.And

                    ' Lower end of the early-morning part of the window, starting at midnight
                    ' today.
                    ThirdFilter.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsGreaterThanOrEqualTo, New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)))
                    ThirdFilter.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsLessThanOrEqualTo, dat_hour_from_top))

                    FirstFilter.FilterDescriptors.Add(SecondFilter)
                    FirstFilter.FilterDescriptors.Add(ThirdFilter)

                    ' Only the composite Or descriptor is added, so a row passes if it falls in
                    ' either part of the window.
                    Me.griResults.FilterDescriptors.Add(FirstFilter)
                Else
                    ' Normal range, for example 08:00 to 12:00. Both bounds are inclusive and both
                    ' must hold.
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsGreaterThanOrEqualTo, dat_hour_from_bottom))
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_hour", FilterOperator.IsLessThanOrEqualTo, dat_hour_from_top))
                End If
            End If

            'We start with services, because are classified by section
            'if we can to show specific section, we need to set up the SEC_id_section
            If SEC_id_section <> 0 Then
                ' SEC_id_section is set by cmbSections_DropDownClosed, and 0 means no section
                ' filter.
                Me.griResults.FilterDescriptors.Add(New FilterDescriptor("SEC_id_section", FilterOperator.IsEqualTo, SEC_id_section))
            End If

            'now, we have already the section filter, we need to set up services
            If cmbServices.SelectedItem <> Nothing Then
                ' A selected item whose text is empty is treated as "no filter". The item itself,
                ' not its text, is the value compared against the column.
                If cmbServices.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("SER_description", FilterOperator.IsEqualTo, cmbServices.SelectedItem))
                End If
            End If

            'We filter by operator
            If cmbOperators.SelectedItem <> Nothing Then
                If cmbOperators.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_operator", FilterOperator.IsEqualTo, cmbOperators.SelectedItem))
                End If
            End If

            'We filter by analyzer
            If cmbAnalyzers.SelectedItem <> Nothing Then
                If cmbAnalyzers.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("ANA_factory_number", FilterOperator.IsEqualTo, cmbAnalyzers.SelectedItem))
                End If
            End If

            'We filter by patient
            If cmbPatients.SelectedItem <> Nothing Then
                If cmbPatients.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("PAT_history_number", FilterOperator.IsEqualTo, cmbPatients.SelectedItem))
                End If
            End If

            ' The TabLJ tab is enabled when either the control or the level combo has a non-empty
            ' selection. It is disabled only when neither combo has a selected item.
            If cmbControl.SelectedItem <> Nothing Then
                If cmbControl.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_control", FilterOperator.IsEqualTo, cmbControl.SelectedItem))
                    Me.TabLJ.IsEnabled = True
                End If
            ElseIf cmbLevel.SelectedItem = Nothing Then
                Me.TabLJ.IsEnabled = False
            End If
            ' This mirrors the control block, so enabling the tab does not depend on which of the
            ' two combos was set first.
            If cmbLevel.SelectedItem <> Nothing Then
                If cmbLevel.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_level", FilterOperator.IsEqualTo, cmbLevel.SelectedItem))
                    Me.TabLJ.IsEnabled = True
                End If
            ElseIf cmbControl.SelectedItem = Nothing Then
                Me.TabLJ.IsEnabled = False
            End If

            If cmbReactive.SelectedItem <> Nothing Then
                If cmbReactive.SelectedItem.ToString <> "" Then
                    Me.griResults.FilterDescriptors.Add(New FilterDescriptor("RES_reactive", FilterOperator.IsEqualTo, cmbReactive.SelectedItem))
                End If
            End If

            'We must show the statistics
            GetStatistics()
            'We must render chart and lineal grid
            RefreshChart()

        Catch ex As Exception
            ' Any failure while building filters is reported. Descriptors added before the failure
            ' stay on the grid, and the statistics and chart are not refreshed.
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'We have created a new sub, how is possible that del chart, then, filter and refresh chart.
    'the order of the charts, is very important, because, sometimes, one chart depends of other
    'for example QCRanges are inside Error chart, if we don't rendering error chart before, we can't refreash all info
    Private Sub RefreshChart()
        Try
            ' Runs exactly one chart method, chosen by currentChart. A value that matches none of
            ' the cases draws nothing.
            Select Case currentChart
                Case "ChartGlobal"
                    ChartGlobal()
                Case "ChartService"
                    ChartService()
                Case "Chart24h"
                    Chart24h()
                Case "ChartLineal"
                    ChartLineal()
                Case "ChartError"
                    ChartError()
                Case "ChartQCRanges"
                    ChartQCRanges()
                Case "ChartLeveyJennings"
                    ChartLeveyJennings()
            End Select
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

#End Region

#Region "Actions"
    'Filters
    Private Sub cmbAnalyzers_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnalyzers.DropDownClosed
        Try
            ' Closing the drop-down without a selection changes nothing and does not reapply
            ' filters.
            If Me.cmbAnalyzers.SelectedItem Is Nothing Then Exit Sub

            ' The log entry uses the combo's visible text, while the filter uses the selected
            ' item.
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Analyzer filtered, analyzer: " & cmbAnalyzers.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbOperators_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOperators.DropDownClosed
        Try
            ' Same pattern as the analyzer handler: ignore an empty selection, log it, then
            ' rebuild all filters.
            If Me.cmbOperators.SelectedItem Is Nothing Then Exit Sub

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Operator filtered, operator: " & cmbOperators.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbPatients_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPatients.DropDownClosed
        Try
            ' Patient filtering reaches the grid through PAT_history_number in ApplyFilter.
            If Me.cmbPatients.SelectedItem Is Nothing Then Exit Sub

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Patient filtered, patient: " & cmbPatients.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbSections_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSections.DropDownClosed
        Try
            ' With no section selected, the shared field is reset to 0 but filters are not
            ' reapplied. The previous section filter stays on the grid until the next ApplyFilter
            ' call.
            If Me.cmbSections.SelectedItem Is Nothing Then
                SEC_id_section = 0
                Exit Sub
            End If

            ' The section id is stored before ApplyFilter runs, because ApplyFilter reads it from
            ' this field rather than from the combo.
            SEC_id_section = Me.cmbSections.SelectedItem.SEC_id_section

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Section filtered, section: " & cmbSections.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbServices_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServices.DropDownClosed
        Try

            If Me.cmbServices.SelectedItem Is Nothing Then Exit Sub

            ' A non-empty service switches the chart before filtering, so RefreshChart inside
            ' ApplyFilter draws the service chart.
            If cmbServices.Text <> "" Then
                ' In QC mode, choosing a service adds the grid filter but leaves the current chart
                ' and tabs unchanged.
                If currentType <> "QC" Then
                    'With this filter, maybe is necessary activate service tab
                    currentChart = "ChartService"
                    Me.tabService.IsEnabled = True
                    Me.tabService.IsSelected = True
                End If
            Else
                Me.tabService.IsEnabled = False
                ' Clearing the service restores the default chart for the current type. QC keeps
                ' its current chart, and ERROR goes back to the error chart on the global tab.
                Select Case currentType
                    Case "RES"
                        currentChart = "ChartGlobal"
                        Me.tabGlobal.IsSelected = True
                    Case "QC"

                    Case "ERROR"
                        currentChart = "ChartError"
                        Me.tabGlobal.IsSelected = True
                End Select
            End If

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Service filtered, service: " & cmbServices.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbLevel_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLevel.DropDownClosed
        Try
            ' currentChart is set before ApplyFilter, so the chart matching the level choice is
            ' the one drawn.
            If Me.cmbLevel.SelectedItem Is Nothing Then Exit Sub

            If cmbLevel.Text <> "" Then
                currentChart = "ChartLeveyJennings"
                Me.TabLJ.IsEnabled = True
                Me.TabLJ.IsSelected = True
            Else
                ' A blank level shows QC ranges and disables TabLJ. ApplyFilter then re-enables
                ' TabLJ if the control combo still has a non-empty selection.
                currentChart = "ChartQCRanges"
                Me.TabLJ.IsEnabled = False
                Me.tabQCRanges.IsSelected = True
            End If

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Level filtered, level: " & cmbLevel.Text)
            ApplyFilter()

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbControl_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbControl.DropDownClosed
        Try
            ' Unlike the level handler, this one leaves currentChart as it is. It only changes the
            ' grid filter and, through ApplyFilter, whether TabLJ is enabled.
            If Me.cmbControl.SelectedItem Is Nothing Then Exit Sub

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Control filtered, control: " & cmbControl.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbReactive_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReactive.DropDownClosed
        Try
            ' A reactive choice is logged and filtered like the other simple filters, with no
            ' chart or tab change.
            If Me.cmbReactive.SelectedItem Is Nothing Then Exit Sub

            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Reactive filtered, reactive: " & cmbReactive.Text)
            ApplyFilter()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
#End Region

End Class
