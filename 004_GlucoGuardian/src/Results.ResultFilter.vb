' Counts loaded results whose value lies in a range for one test and service, narrowed further by
' whichever date and time pickers on the page hold a value. ResultsTotalCount builds one
' ResultFilter holding the range, test and service. It then picks a match method by which pickers
' are set and by whether the time window wraps past midnight, and counts lstResults with that
' method. The nested window classes hold the start and end times and reach the range and the
' page's pickers through their Filter field and its Owner. The date pickers are read while
' counting, not captured when the filter is built.
Imports GlucoGuardian.Business.Logic
Imports GlucoGuardian.Business.Logic.Objects

Imports Telerik.Windows
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Controls.Charting
Imports Telerik.Windows.Controls.GridView

Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Windows.Controls
Imports Telerik.ReportViewer.WinForms

Partial Public Class Results
    Inherits System.Windows.Controls.Page

    ''' <summary>
    ''' How many loaded results of a test and service lie in the range lowerLimit &lt; result &lt;=
    ''' maxResult, within the chosen dates and times, as ChartGlobal and ChartService count them.
    ''' A time window whose start is later than its end runs past midnight.
    ''' </summary>
    Private Function ResultsTotalCount(ByVal testId As Integer, ByVal service As String, ByVal lowerLimit As Integer, ByVal maxResult As Integer) As Integer
        ' Owner = Me lets the match methods read this page's date pickers and, on the paths
        ' without window classes, its time pickers, each time a result is tested.
        Dim filter As New ResultFilter With {.TestId = testId, .Description = service, .LowerLimit = lowerLimit, .MaxResult = maxResult, .Owner = Me}
        Dim matches As Func(Of GG_results, Boolean)
        If timFrom.SelectedTime.HasValue And timTo.SelectedTime.HasValue Then
            ' Both times are pinned to today so they can be compared with each other; the match
            ' methods use only their TimeOfDay, so the date part has no effect on matching.
            Dim startTime As DateTime = Today.Add(timFrom.SelectedTime.Value)
            Dim endTime As DateTime = Today.Add(timTo.SelectedTime.Value)
            ' A start later than the end marks a window that crosses midnight: 22:00 to 06:00
            ' gives 22:00 > 06:00, so the wrapping method is chosen and both 23:30 and 05:00 pass
            ' while 12:00 fails.
            Dim pastMidnight As Boolean = startTime > endTime
            If datFrom.SelectedDate.HasValue And datTo.SelectedDate.HasValue Then
                ' Both dates are set, so the result date must lie from datFrom through the whole
                ' datTo day.
                Dim window As New ResultFilter.DateBoundedTimeFilter With {.StartTime = startTime, .EndTime = endTime, .Filter = filter}
                If pastMidnight Then matches = AddressOf window.MatchesDateTimeWindow Else matches = AddressOf window.MatchesDateTimeFromStart
            ElseIf datFrom.SelectedDate.HasValue Then
                ' Only datFrom is set, so the date must be on or after it, and the times still
                ' bound the hour.
                Dim window As New ResultFilter.TimeRangeFilter With {.StartTime = startTime, .EndTime = endTime, .Filter = filter}
                If pastMidnight Then matches = AddressOf window.MatchesTimeRange Else matches = AddressOf window.MatchesAfterStart
            ElseIf datTo.SelectedDate.HasValue Then
                ' Only datTo is set, so the date must fall before the day after datTo.
                Dim window As New ResultFilter.DateRangeTimeFilter With {.StartTime = startTime, .EndTime = endTime, .Filter = filter}
                If pastMidnight Then matches = AddressOf window.MatchesDateRangeToday Else matches = AddressOf window.MatchesDateRange
            Else
                ' No date is set, so only the hour of day and the range, test and service are
                ' checked, on any date.
                Dim window As New ResultFilter.TodayTimeFilter With {.StartTime = startTime, .EndTime = endTime, .Filter = filter}
                If pastMidnight Then matches = AddressOf window.MatchesTodayWindow Else matches = AddressOf window.MatchesTimeWindow
            End If
        ElseIf timTo.SelectedTime.HasValue Then
            ' With only the end time, date bounds are applied only when both dates are set;
            ' otherwise the hour alone must be at or before timTo.
            If datFrom.SelectedDate.HasValue And datTo.SelectedDate.HasValue Then matches = AddressOf filter.MatchesFullRange Else matches = AddressOf filter.MatchesToTime
        ElseIf timFrom.SelectedTime.HasValue Then
            ' With only the start time, the hour must be at or after timFrom, and no date bound is
            ' applied.
            matches = AddressOf filter.MatchesFromTime
        ElseIf datFrom.SelectedDate.HasValue Then
            ' With no times, a set datFrom adds only a lower date bound.
            matches = AddressOf filter.MatchesFromDate
        Else
            ' Reached when no picker holds a value, or when only datTo does; just the range, test
            ' and service are checked.
            matches = AddressOf filter.MatchesBase
        End If
        ' Where runs the chosen method once per loaded result; an empty list gives 0.
        Return lstResults.Where(matches).Count()
    End Function

    Partial Friend Class ResultFilter
        ''' <summary>
        ''' The range is open below and closed above: with LowerLimit 70 and MaxResult 180, a result
        ''' of 70 is not counted and one of 180 is.
        ''' </summary>
        Public MaxResult, LowerLimit As Integer
        ''' <summary>
        ''' Every match method requires SER_description to equal Description and TES_id_test to
        ''' equal TestId.
        ''' </summary>
        Public Description As String
        Public TestId As Integer
        ''' <summary>
        ''' The page whose pickers the date- and time-based methods read on each call; those methods
        ''' dereference it, so it must be set before they run.
        ''' </summary>
        Public Owner As Results

        ''' <summary>
        ''' Chosen when timTo and both dates are set; it joins the range, test and service with a
        ''' date span and an inclusive upper hour bound, with no lower hour bound.
        ''' </summary>
        Public Function MatchesFullRange(ByVal r As GG_results) As Boolean
            ' Results before the day after the end date pass, so the whole last day is in: an end
            ' of 5 May gives a bound below 6 May 00:00. An empty datFrom makes its comparison
            ' Nothing, and GetValueOrDefault turns that into False, so the result is excluded.
            Return (r.RES_result > LowerLimit And
                r.RES_result <= MaxResult And
                r.TES_id_test = TestId And
                r.SER_description = Description And
                r.RES_date >= Owner.datFrom.SelectedDate And
                r.RES_date < Owner.datTo.SelectedDate.Value.Date.AddDays(1) And
                r.RES_hour.TimeOfDay.Ticks <= Owner.timTo.SelectedTime.Value.Ticks).GetValueOrDefault()
        End Function

        ''' <summary>
        ''' Checks only the range, test and service and reads no pickers, so Owner is not used here.
        ''' </summary>
        Public Function MatchesBase(ByVal r As GG_results) As Boolean
            Return r.RES_result > LowerLimit And
                r.RES_result <= MaxResult And
                r.TES_id_test = TestId And
                r.SER_description = Description
        End Function

        ''' <summary>
        ''' The hour bound is inclusive, so with timFrom at 08:00 a result stamped 08:00 counts;
        ''' only the TimeOfDay of RES_hour is compared, so its date part is ignored.
        ''' </summary>
        Public Function MatchesFromTime(ByVal r As GG_results) As Boolean
            Return r.RES_result > LowerLimit And
                r.RES_result <= MaxResult And
                r.TES_id_test = TestId And
                r.SER_description = Description And
                r.RES_hour.TimeOfDay.Ticks >= Owner.timFrom.SelectedTime.Value.Ticks
        End Function

        ''' <summary>
        ''' SelectedTime.Value would throw on an empty timTo, but ResultsTotalCount chooses this
        ''' method only when timTo has a value.
        ''' </summary>
        Public Function MatchesToTime(ByVal r As GG_results) As Boolean
            Return r.RES_result > LowerLimit And
                r.RES_result <= MaxResult And
                r.TES_id_test = TestId And
                r.SER_description = Description And
                r.RES_hour.TimeOfDay.Ticks <= Owner.timTo.SelectedTime.Value.Ticks
        End Function

        ''' <summary>
        ''' Chosen only when datFrom has a value; results dated on or after it pass, with no time
        ''' bound.
        ''' </summary>
        Public Function MatchesFromDate(ByVal r As GG_results) As Boolean
            Return (r.RES_result > LowerLimit And
                r.RES_result <= MaxResult And
                r.TES_id_test = TestId And
                r.SER_description = Description And
                r.RES_date >= Owner.datFrom.SelectedDate).GetValueOrDefault()
        End Function

        ''' <summary>
        ''' Hour-of-day window for any date, used when both times are set and neither date is.
        ''' </summary>
        Friend Class TodayTimeFilter
            ''' <summary>
            ''' Only the TimeOfDay of these two is compared, so their date part does not matter.
            ''' </summary>
            Public EndTime, StartTime As DateTime
            Public Filter As ResultFilter

            Public Sub New()
            End Sub

            ''' <summary>
            ''' Copies only the two times, and a Nothing other leaves them at their defaults; Filter
            ''' is not copied and must be assigned before any match method runs.
            ''' </summary>
            Public Sub New(ByVal other As TodayTimeFilter)
                If other IsNot Nothing Then
                    EndTime = other.EndTime
                    StartTime = other.StartTime
                End If
            End Sub

            ''' <summary>
            ''' A result passes when its hour is at or after StartTime up to 23:59:59, or from
            ''' midnight up to EndTime: with 20:00 to 02:00, 21:15 and 01:30 pass and 03:00 fails.
            ''' </summary>
            Public Function MatchesTodayWindow(ByVal r As GG_results) As Boolean
                Return r.RES_result > Filter.LowerLimit And
                    r.RES_result > Filter.LowerLimit And
                    r.RES_result <= Filter.MaxResult And
                    r.TES_id_test = Filter.TestId And
                    r.SER_description = Filter.Description And
                    (r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59).TimeOfDay.Ticks Or
                     r.RES_hour.TimeOfDay.Ticks >= New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0).TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks)

            End Function

            ''' <summary>
            ''' Both ends are inclusive: with 08:00 to 12:00, results at 08:00 and 12:00 pass but
            ''' one at 12:01 does not.
            ''' </summary>
            Public Function MatchesTimeWindow(ByVal r As GG_results) As Boolean
                Return r.RES_result > Filter.LowerLimit And
                    r.RES_result <= Filter.MaxResult And
                    r.TES_id_test = Filter.TestId And
                    r.SER_description = Filter.Description And
                    r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And
                    r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks
            End Function

        End Class

        ''' <summary>
        ''' Applies the same hour windows as TodayTimeFilter plus a lower date bound from datFrom,
        ''' and is used when only datFrom is set.
        ''' </summary>
        Friend Class TimeRangeFilter
            Public EndTime As DateTime
            Public StartTime As DateTime
            Public Filter As ResultFilter

            Public Sub New()
            End Sub

            ''' <summary>
            ''' Copies only the two times; Filter must still be assigned before matching.
            ''' </summary>
            Public Sub New(ByVal other As TimeRangeFilter)
                If other IsNot Nothing Then
                    StartTime = other.StartTime
                    EndTime = other.EndTime
                End If
            End Sub

            ''' <summary>
            ''' The hour window wraps as in MatchesTodayWindow, and the date must be on or after
            ''' datFrom; GetValueOrDefault turns a date comparison with no value into False.
            ''' </summary>
            Public Function MatchesTimeRange(ByVal r As GG_results) As Boolean
                Return (r.RES_result > Filter.LowerLimit _
                    And r.RES_result > Filter.LowerLimit _
                    And r.RES_result <= Filter.MaxResult _
                    And r.TES_id_test = Filter.TestId _
                    And r.SER_description = Filter.Description _
                    And r.RES_date >= Filter.Owner.datFrom.SelectedDate _
                    And (r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59).TimeOfDay.Ticks Or
                         r.RES_hour.TimeOfDay.Ticks >= New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0).TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks)).GetValueOrDefault()
            End Function

            ''' <summary>
            ''' Non-wrapping window with both hour ends inclusive, combined with the datFrom lower
            ''' date bound.
            ''' </summary>
            Public Function MatchesAfterStart(ByVal r As GG_results) As Boolean
                Return (r.RES_result > Filter.LowerLimit _
                And r.RES_result <= Filter.MaxResult _
                And r.TES_id_test = Filter.TestId _
                And r.SER_description = Filter.Description _
                And r.RES_date >= Filter.Owner.datFrom.SelectedDate _
                And r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks _
                And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks).GetValueOrDefault()

            End Function

        End Class

        ''' <summary>
        ''' Applies the same hour windows as TodayTimeFilter plus an upper date bound from datTo,
        ''' and is used when only datTo is set.
        ''' </summary>
        Friend Class DateRangeTimeFilter
            Public EndTime As DateTime
            Public StartTime As DateTime
            Public Filter As ResultFilter

            Public Sub New()
            End Sub

            ''' <summary>
            ''' Copies only the two times; Filter must still be assigned before matching.
            ''' </summary>
            Public Sub New(ByVal other As DateRangeTimeFilter)
                If other IsNot Nothing Then
                    StartTime = other.StartTime
                    EndTime = other.EndTime
                End If
            End Sub

            ''' <summary>
            ''' Midnight-wrapping window for dates up to and including datTo.
            ''' </summary>
            Public Function MatchesDateRangeToday(ByVal r As GG_results) As Boolean
                ' datTo.SelectedDate.Value is read without a check, which holds because
                ' ResultsTotalCount picks this method only when datTo has a value; the hours wrap
                ' as in MatchesTodayWindow.
                Return r.RES_result > Filter.LowerLimit And
                    r.RES_result > Filter.LowerLimit And
                    r.RES_result <= Filter.MaxResult And
                    r.TES_id_test = Filter.TestId And
                    r.SER_description = Filter.Description And
                    r.RES_date < Filter.Owner.datTo.SelectedDate.Value.Date.AddDays(1) And
                    (r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59).TimeOfDay.Ticks Or
                     r.RES_hour.TimeOfDay.Ticks >= New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0).TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks)

            End Function

            ''' <summary>
            ''' Same-day window for dates up to and including datTo.
            ''' </summary>
            Public Function MatchesDateRange(ByVal r As GG_results) As Boolean
                ' With datTo on 5 May and hours 08:00 to 12:00, a result on 5 May at 11:59 passes,
                ' and one on 6 May at 09:00 fails on the date.
                Return r.RES_result > Filter.LowerLimit And
                    r.RES_result <= Filter.MaxResult And
                    r.TES_id_test = Filter.TestId And
                    r.SER_description = Filter.Description And
                    r.RES_date < Filter.Owner.datTo.SelectedDate.Value.Date.AddDays(1) And
                    r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And
                    r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks
            End Function

        End Class

        ''' <summary>
        ''' Both From and To dates bound the result, the whole To day included.
        ''' </summary>
        Friend Class DateBoundedTimeFilter
            ''' <summary>
            ''' The copy constructor carries these two over but not Filter.
            ''' </summary>
            Public EndTime, StartTime As DateTime
            Public Filter As ResultFilter

            Public Sub New()
            End Sub

            ''' <summary>
            ''' A Nothing other leaves both times at their defaults.
            ''' </summary>
            Public Sub New(ByVal other As DateBoundedTimeFilter)
                If other IsNot Nothing Then
                    StartTime = other.StartTime
                    EndTime = other.EndTime
                End If
            End Sub

            ''' <summary>
            ''' Midnight-wrapping window between datFrom and datTo, both included. An empty datFrom
            ''' excludes every result.
            ''' </summary>
            Public Function MatchesDateTimeWindow(ByVal r As GG_results) As Boolean
                ' The date span and the hour window are checked separately, so with a 22:00 to
                ' 02:00 window a result on the datTo day at 01:00 passes even though its night
                ' began the day before.
                Return (r.RES_result > Filter.LowerLimit _
                       And r.RES_result > Filter.LowerLimit _
                       And r.RES_result <= Filter.MaxResult _
                       And r.TES_id_test = Filter.TestId _
                       And r.SER_description = Filter.Description _
                       And r.RES_date >= Filter.Owner.datFrom.SelectedDate _
                       And r.RES_date < Filter.Owner.datTo.SelectedDate.Value.Date.AddDays(1) _
                       And (r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59).TimeOfDay.Ticks Or
                            r.RES_hour.TimeOfDay.Ticks >= New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0).TimeOfDay.Ticks And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks)).GetValueOrDefault()
            End Function

            ''' <summary>
            ''' Same-day window between datFrom and datTo, both included.
            ''' </summary>
            Public Function MatchesDateTimeFromStart(ByVal r As GG_results) As Boolean
                ' Each day in the span is checked against the same hours: with 1 to 3 May and
                ' 09:00 to 17:00, 2 May at 16:00 passes and 2 May at 18:00 fails.
                Return (r.RES_result > Filter.LowerLimit _
                And r.RES_result <= Filter.MaxResult _
                And r.TES_id_test = Filter.TestId _
                And r.SER_description = Filter.Description _
                And r.RES_date >= Filter.Owner.datFrom.SelectedDate _
                And r.RES_date < Filter.Owner.datTo.SelectedDate.Value.Date.AddDays(1) _
                And r.RES_hour.TimeOfDay.Ticks >= StartTime.TimeOfDay.Ticks _
                And r.RES_hour.TimeOfDay.Ticks <= EndTime.TimeOfDay.Ticks).GetValueOrDefault()

            End Function

        End Class

    End Class


End Class
