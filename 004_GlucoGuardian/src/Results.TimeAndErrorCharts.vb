' Builds three charts on the results page from the rows currently shown in griResults: results by
' hour of day, results by date, and a bar chart of error counts per description. Each method works
' the same way. If the grid is empty, it only resets the chart's title and no-data text. Otherwise
' it copies the grid's GG_results rows, configures a GG_charts instance, appends series settings
' to its parallel lists, and assigns DrawChart's result back to the page's chart field before
' calling Rebind. Any exception goes to MainWindow.ExceptionManagement under the method's name.
#Region "Imports"

Imports System.Collections.ObjectModel
Imports System.Windows.Controls.Primitives
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Controls.GridView

Imports GlucoGuardian.ChartCreator
Imports GlucoGuardian.ChartCreator.GG_charts
Imports GlucoGuardian.Business.Logic.Objects
Imports GlucoGuardian_DAO
Imports Telerik.Windows.Controls.Charting
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Windows
Imports System.Windows.Media

#End Region

Partial Public Class Results
    Inherits System.Windows.Controls.Page

#Region "Global variables"

#End Region


#Region "Charts"

    ''' <summary>
    ''' Plots every result at its hour of day. Behind the results it draws a light grey vertical
    ''' band for each period's start hour and horizontal lines at the test's max and min limits.
    ''' </summary>
    Public Sub Chart24h()

        ' With no rows, GG_charts is not used at all: the title and no-data message are set
        ' directly and ItemsSource is cleared, so no earlier points stay on screen.
        If griResults.Items.Count = 0 Then
            Dim lblValueTitle4 As New ChartTitle
            lblValueTitle4.Content = "24h"
            DailyChart.DefaultView.ChartTitle = lblValueTitle4
            DailyChart.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            DailyChart.ItemsSource = Nothing
            Exit Sub
        End If


        ' The first collection is replaced at once. OfType keeps only grid items that are
        ' GG_results, so the rest of the method sees result rows only.
        Dim lstDate As New ObservableCollection(Of GG_results)
        lstDate = New ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))

        Try
            ' The earliest and latest RES_hour values become firstDate and lastDate below; from
            ' here on, any failure ends in the Catch.
            Dim maxDate = (From res In lstDate Select res.RES_hour).Max()
            Dim minDate = (From res In lstDate Select res.RES_hour).Min()

            Dim myChart As New GG_charts
            myChart.chartTheme = GG_charts.chartThemes.Office_Silver
            myChart.axisXIsDate = True

            myChart.XAutoRange = False
            myChart.YAutoRange = False

            ' Both X bounds are "0" and the X step is 0 while auto range is off, whereas
            ' ChartLineal leaves the bounds empty and computes a step.
            myChart.AxisXMaxValue = "0"
            myChart.AxisXMinValue = "0"

            ' The Y axis is fixed to the current test's range and step, so both time charts share
            ' the same vertical scale for a test.
            myChart.AxisYMaxValue = GetTestRange("HIGH")
            myChart.AxisYMinValue = GetTestRange("LOW")

            myChart.AxisXStep = 0
            myChart.AxisYStep = GetTestStep()

            myChart.firstDate = minDate
            myChart.lastDate = maxDate

            myChart.currentChart = DailyChart
            myChart.labelFormat = "#VAL{HH:mm}"
            myChart.labelRotationAngle = 50
            myChart.showLegend = False
            myChart.showLinesAxisX = False
            myChart.showLinesAxisY = False
            myChart.noDataString = My.Resources.Resource.msg_NoData
            myChart.legendPosition = GG_charts.legendPositions.right
            myChart.propertyAxisX = "RES_hour"
            myChart.propertyAxisY = "RES_result"
            myChart.chartType = GG_charts.chartTypes.points24h
            myChart.titleLegend = "24h"
            myChart.titleChart = "24h"


            '**** DataSeries vertical period range
            Dim lstValuesPeriod As New List(Of Double)
            ' i gives each period series a distinct name (0, 1, 2, …) in the order of
            ' MainWindow.lstPeriods.
            Dim i As Integer = 0
            For Each per As GG_periods In MainWindow.lstPeriods
                lstValuesPeriod = New List(Of Double)
                myChart.namesSeries.Add(i)
                myChart.typesSeries.Add(GG_charts.serie.verticalRange)
                myChart.pointSeries.Add(GG_charts.point.hexagon)
                myChart.seriesColors.Add(Color.FromArgb(255, 211, 211, 211))
                ' The band position is the first two characters of PER_start_hour, e.g. "07:30"
                ' gives "07" and so 7; CInt throws if those characters are not numeric, which
                ' sends control to the Catch.
                lstValuesPeriod.Add(CInt(Mid(per.PER_start_hour, 1, 2)))
                myChart.lstValues.Add(lstValuesPeriod)
                ' A band carries no result rows, only its value in lstValues. Like every series
                ' here, it adds two blank GG_results to lstPointRanges, so that list grows twice
                ' as fast as the others.
                myChart.lstResults.Add(Nothing)
                myChart.lstPointRanges.Add(New GG_results())
                myChart.lstPointRanges.Add(New GG_results())
                myChart.showTooltipSeries.Add(False)
                myChart.tooltipSeries.Add("")

                i = i + 1
            Next


            '**** DataSeries max range
            lstValuesPeriod = New List(Of Double)
            ' Upper limit line: its colour is parsed by ColorConverter from the General HighColor
            ' setting. Its value is the Test variable named after the test's name plus "_max",
            ' e.g. "Glucose_max" when currentTest's TES_name is "Glucose".
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.horizontalRange)
            myChart.pointSeries.Add(GG_charts.point.hexagon)
            myChart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
            ' The variable is converted to Double as it is added; a value that cannot convert
            ' throws and ends in the Catch.
            lstValuesPeriod.Add(MainWindow.GetVariable("Test", DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & "_max"))
            myChart.lstValues.Add(lstValuesPeriod)
            myChart.lstResults.Add(Nothing)
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(False)
            myChart.tooltipSeries.Add("")

            '**** DataSeries min range
            lstValuesPeriod = New List(Of Double)
            ' Lower limit line, built like the upper one but with LowColor and the "_min"
            ' variable.
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.horizontalRange)
            myChart.pointSeries.Add(GG_charts.point.hexagon)
            myChart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "LowColor")))
            lstValuesPeriod.Add(MainWindow.GetVariable("Test", DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & "_min"))
            myChart.lstValues.Add(lstValuesPeriod)
            myChart.lstResults.Add(Nothing)
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(False)
            myChart.tooltipSeries.Add("")

            '**** DataSeries results
            lstValuesPeriod = New List(Of Double)
            ' The results series is the only one with result rows and a tooltip; its single 0
            ' keeps lstValues the same length as the other per-series lists.
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.results)
            myChart.pointSeries.Add(GG_charts.point.circle)
            myChart.seriesColors.Add(Colors.Black)
            lstValuesPeriod.Add(0)
            myChart.lstValues.Add(lstValuesPeriod)
            myChart.lstResults.Add(lstDate.Cast(Of Object))
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(True)
            Dim tooltip As String = GetItemTooltip()
            myChart.tooltipSeries.Add(tooltip)

            ' Every series must be appended before DrawChart, whose returned chart replaces the
            ' DailyChart field; Rebind then refreshes it.
            DailyChart = myChart.DrawChart()

            DailyChart.Rebind()

        Catch ex As Exception
            ' On failure the chart keeps whatever it showed before this call.
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Plots every result against RES_date, with the same max and min limit lines as Chart24h but
    ''' no period bands. The title includes the test name.
    ''' </summary>
    Public Sub ChartLineal()

        If griResults.Items.Count = 0 Then
            Dim lblValueTitle4 As New ChartTitle
            lblValueTitle4.Content = My.Resources.Resource.msg_Results & " (" & DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & ")"
            chaLineal.DefaultView.ChartTitle = lblValueTitle4
            chaLineal.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            chaLineal.ItemsSource = Nothing
            Exit Sub
        End If


        Dim lstDate As New ObservableCollection(Of GG_results)
        lstDate = New ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))

        Try
            Dim maxDate = (From res In lstDate Select res.RES_date).Max()
            Dim minDate = (From res In lstDate Select res.RES_date).Min()

            Dim myChart As New GG_charts
            myChart.chartTheme = GG_charts.chartThemes.Office_Silver
            myChart.axisXIsDate = True

            myChart.XAutoRange = False
            myChart.YAutoRange = False

            ' The X bounds are left empty, and the step comes from CalculateStep over the first
            ' and last dates, converted with CInt.
            myChart.AxisXMaxValue = ""
            myChart.AxisXMinValue = ""

            myChart.AxisYMaxValue = GetTestRange("HIGH")
            myChart.AxisYMinValue = GetTestRange("LOW")

            myChart.AxisXStep = CInt(GG_charts.CalculateStep(minDate, maxDate))
            myChart.AxisYStep = GetTestStep()

            myChart.firstDate = minDate
            myChart.lastDate = maxDate

            myChart.currentChart = chaLineal
            ' Dates are labelled day/month/year and rotated 75 degrees so that dense dates stay
            ' readable.
            myChart.labelFormat = "dd/MM/yyyy"
            myChart.labelRotationAngle = 75
            myChart.showLegend = False
            myChart.showLinesAxisX = False
            myChart.showLinesAxisY = False
            myChart.noDataString = My.Resources.Resource.msg_NoData
            myChart.legendPosition = GG_charts.legendPositions.right
            myChart.propertyAxisX = "RES_date"
            myChart.propertyAxisY = "RES_result"
            myChart.chartType = GG_charts.chartTypes.points
            myChart.titleLegend = ""
            myChart.titleChart = My.Resources.Resource.msg_Results & " (" & DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & ")"


            '**** DataSeries max range
            Dim lstValues As New List(Of Double)
            ' The series order is max line, min line, then results. Each series appends once to
            ' every list except lstPointRanges, which takes two entries.
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.horizontalRange)
            myChart.pointSeries.Add(GG_charts.point.hexagon)
            myChart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
            lstValues.Add(MainWindow.GetVariable("Test", DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & "_max"))
            myChart.lstValues.Add(lstValues)
            myChart.lstResults.Add(Nothing)
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(False)
            myChart.tooltipSeries.Add("")

            '**** DataSeries min range
            lstValues = New List(Of Double)
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.horizontalRange)
            myChart.pointSeries.Add(GG_charts.point.hexagon)
            myChart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "LowColor")))
            lstValues.Add(MainWindow.GetVariable("Test", DAO.GetSQL("SELECT TES_name FROM GG_tests WHERE TES_id_test=" & currentTest) & "_min"))
            myChart.lstValues.Add(lstValues)
            myChart.lstResults.Add(Nothing)
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(False)
            myChart.tooltipSeries.Add("")

            '**** DataSeries results
            lstValues = New List(Of Double)
            myChart.namesSeries.Add("")
            myChart.typesSeries.Add(GG_charts.serie.results)
            myChart.pointSeries.Add(GG_charts.point.circle)
            myChart.seriesColors.Add(Colors.Black)
            lstValues.Add(0)
            myChart.lstValues.Add(lstValues)
            myChart.lstResults.Add(lstDate.Cast(Of Object))
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())
            myChart.showTooltipSeries.Add(True)
            Dim tooltip As String = GetItemTooltip()
            myChart.tooltipSeries.Add(tooltip)

            chaLineal = myChart.DrawChart()

            chaLineal.Rebind()

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one bar per distinct SER_description, whose height is how many rows with that
    ''' description have RES_error set.
    ''' </summary>
    Public Sub ChartError()

        If griResults.Items.Count = 0 Then
            Dim lblValueTitle4 As New ChartTitle
            lblValueTitle4.Content = My.Resources.Resource.msg_Errors
            chaGlobal.DefaultView.ChartTitle = lblValueTitle4
            chaGlobal.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            chaGlobal.ItemsSource = Nothing
            Exit Sub
        End If

        Dim lstDate As New ObservableCollection(Of GG_results)
        lstDate = New ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))

        Try
            ' The grouping yields each description once, in sorted order. A description whose rows
            ' are all error-free still gets a bar, with height 0.
            Dim groupedTnsErrors = From res In lstDate Order By res.SER_description Group By res.SER_description Into Group Order By SER_description

            Dim myChart As New GG_charts
            myChart.chartTheme = GG_charts.chartThemes.Office_Silver
            ' This chart has no date axis, so both bounds pairs are "0", the dates are Nothing and
            ' auto range is turned on below.
            myChart.axisXIsDate = False

            myChart.AxisXMaxValue = "0"
            myChart.AxisXMinValue = "0"

            myChart.AxisYMaxValue = "0"
            myChart.AxisYMinValue = "0"

            myChart.firstDate = Nothing
            myChart.lastDate = Nothing

            myChart.currentChart = chaGlobal
            ' Each bar label shows its percentage followed by its Y value in brackets.
            myChart.labelFormat = "#%{p} (#Y)"
            myChart.labelRotationAngle = 0
            myChart.showLegend = False
            myChart.showLinesAxisX = False
            myChart.showLinesAxisY = False
            myChart.noDataString = My.Resources.Resource.msg_NoData
            myChart.legendPosition = GG_charts.legendPositions.bottom
            ' The category and value properties name the StatisticsPresenter fields filled in the
            ' loop below.
            myChart.categoryAxisX = "STA_name"
            myChart.propertyAxisX = ""
            myChart.propertyAxisY = "STA_total"
            myChart.chartType = GG_charts.chartTypes.bars
            myChart.titleLegend = ""
            myChart.titleChart = My.Resources.Resource.msg_Errors
            myChart.XAutoRange = True
            myChart.YAutoRange = True

            Dim lstData As New List(Of StatisticsPresenter)
            For Each res_error In groupedTnsErrors
                ' Counts are taken by rescanning all rows for each description. For example, rows
                ' A(error), A(no error), B(no error) give A = 1 and B = 0.
                Dim count As Integer = (From res In lstDate Where res.RES_error = True AndAlso res.SER_description = res_error.SER_description Select res).Count
                Dim stat As New StatisticsPresenter
                stat.STA_name = res_error.SER_description
                stat.STA_total = count
                lstData.Add(stat)
            Next

            ' Unlike the time charts, the result rows are added before the series settings,
            ' nothing is added to lstValues, the colour is Nothing, and namesAxisX is filled.
            myChart.lstResults.Add(lstData.Cast(Of Object))

            myChart.namesSeries.Add(My.Resources.Resource.msg_Errors)
            myChart.typesSeries.Add(GG_charts.serie.bars)
            myChart.pointSeries.Add(GG_charts.point.circle)
            myChart.showTooltipSeries.Add(True)
            myChart.tooltipSeries.Add(My.Resources.Resource.msg_Total & ": #Y{##0.##}")
            myChart.namesAxisX.Add(My.Resources.Resource.msg_Errors)
            myChart.seriesColors.Add(Nothing)
            myChart.lstPointRanges.Add(New GG_results())
            myChart.lstPointRanges.Add(New GG_results())

            ' As in the other charts, the returned chart replaces chaGlobal and is then rebound.
            chaGlobal = myChart.DrawChart()

            chaGlobal.Rebind()

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

#End Region

End Class
