Imports System.Collections.ObjectModel
Imports System.Windows.Media
Imports Telerik.Windows.Controls.Charting
Imports GlucoGuardian.Business.Logic
Imports GlucoGuardian.Business.Logic.Objects
Imports Telerik.Windows.Controls

Partial Public Class Results
    Inherits System.Windows.Controls.Page

    'Collection to hold all the data to be shown on grid

    'Current test is used to know what time of test is selected and currentChart is used to know what kind of chart is selected: Levey-Jenning) or QC Results Ranges

    'Variable to save the avg and standard deviation of Levey-Jennings

#Region "Charts"

    ''' <summary>
    ''' Rebuilds the QC ranges chart from the rows the grid holds in Items. Results with TES_id_test
    ''' 1, 2 and 3 go into separate point series. They are drawn over three fixed coloured bands on
    ''' a 0 to 100 deviation axis.
    ''' </summary>
    Public Sub ChartQCRanges()
        ' The empty check uses the grid's Items, not lstResults, so the chart matches what the
        ' grid shows.
        If griResults.Items.Count = 0 Then
            'If there is no data shown a empty chart with a specific message for that gridview 
            Dim emptyTitle As New ChartTitle()
            emptyTitle.Content = My.Resources.Resource.msg_QCRanges
            chaQCRanges.DefaultView.ChartTitle = emptyTitle

            'If the grid is empty show an initial message letting know that doesnt exists information to show
            chaQCRanges.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            ' Clearing ItemsSource removes the points from the previous run, so NoDataString is
            ' shown instead.
            chaQCRanges.ItemsSource = Nothing
        Else
            'If there is data, then create the chart
            Dim arrayItem As New ObservableCollection(Of GG_results)

            ' This copies the grid rows that are GG_results into a new collection. OfType skips
            ' any other item and any Nothing. The copy fixes the set of rows used by every query
            ' below, even though those queries are only enumerated later.
            arrayItem = New ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))

            Try
                ' Max and Min throw InvalidOperationException on an empty sequence. That happens
                ' if Items is not empty but holds no GG_results. The Catch below then reports it
                ' and the chart is not redrawn.
                Dim maxDate As DateTime = (From d As GG_results In arrayItem Select d.RES_date).Max
                Dim minDate As DateTime = (From d As GG_results In arrayItem Select d.RES_date).Min

                Dim GGchart As New ChartCreator.GG_charts

                'Specific properties for this chart type

                'Set some chart properties
                GGchart.chartTheme = ChartCreator.GG_charts.chartThemes.Office_Silver
                GGchart.axisXIsDate = True

                'Axisx and axisy is not setted automatically 
                GGchart.XAutoRange = False
                GGchart.YAutoRange = False

                'Sets no values in axis because are calculated automatically 
                GGchart.AxisXMaxValue = ""
                GGchart.AxisXMinValue = ""

                'This chart will show the values between 0 and 100 always because those values belong to 
                'the percentage of affectation over the target values
                GGchart.AxisYMaxValue = "100"
                ' The Y axis is always 0 to 100 here, whatever test is selected. Only the step
                ' comes from GetTestStep.
                GGchart.AxisYMinValue = "0"

                ' The X step is derived from the span between the earliest and latest RES_date of
                ' the rows shown.
                GGchart.AxisXStep = ChartCreator.GG_charts.CalculateStep(minDate, maxDate)

                'The Y axis step depends on the type of test selected
                GGchart.AxisYStep = GetTestStep()

                GGchart.firstDate = minDate
                GGchart.lastDate = maxDate

                'The current chart (irrelevant to the function) is telerik old chart control
                GGchart.currentChart = chaQCRanges

                'Properties like label format and rotationAngle for the dates
                GGchart.labelFormat = "dd/MM/yyyy"
                GGchart.labelRotationAngle = 75

                'Dont show legend for this chart. The legend titles are configurated first and the legend is hiden for that point
                GGchart.showLegend = False

                'no show lines in both axis 
                GGchart.showLinesAxisX = False
                GGchart.showLinesAxisY = False

                'if there is no data , show a message to the user
                GGchart.noDataString = My.Resources.Resource.msg_NoData

                'Sets the position of legend
                GGchart.legendPosition = ChartCreator.GG_charts.legendPositions.right

                'Sets the properties names of axis X and Y to be used when load the values
                GGchart.propertyAxisX = "RES_date"
                ' Axis properties are bound by name. Renaming RES_date or RES_deviation on
                ' GG_results is not caught at compile time.
                GGchart.propertyAxisY = "RES_deviation"

                'Sets the chart type (points for this chart)
                GGchart.chartType = ChartCreator.GG_charts.chartTypes.points

                'Sets the title of the legend ( the legend will be hiden for the majority of point in that chart but the title will be shown always )
                GGchart.titleLegend = My.Resources.Resource.msg_QCRanges
                GGchart.titleChart = My.Resources.Resource.msg_QCRanges

                Dim seriesValues As New List(Of Double)

                'Creates the range of level 1 ( color for low values )
                GGchart.namesSeries.Add("Level 1")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "LowColor")))

                'Sets the limit of the level 1 range
                seriesValues.Add(16.65)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates the range of level 1 ( color for low values in more transparent color)
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("Level 1")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.qcout)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                'Puts the color with hexadecimal digits setted at beginning to be of a lot of transparency 
                Dim tempColor As String = GetTransparentColor(MainWindow.GetVariable("General", "LowColor"), "#30")
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(tempColor))

                'Sets the limit of the level 1 range
                seriesValues.Add(16.65)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates the range of level 2 ( normal color ) 
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("Level 2")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "NormalColor")))
                'Sets the limit of the level 2 range
                seriesValues.Add(49.95)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates the range of level 2 ( normal color ) with more transparency
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("Level 2")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.qcout)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)

                'Puts the color with hexadecimal digits to be of a lot of transparency 
                tempColor = GetTransparentColor(MainWindow.GetVariable("General", "NormalColor"), "#30")

                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(tempColor))
                'Sets the limit of the level 2 range
                seriesValues.Add(49.95)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates the range of level 3 ( color for high values ) 
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("Level 3")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                'Sets the limit of the level 3 range
                seriesValues.Add(83.25)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates the range of level 3 ( color for high values ) with more transparency
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("Level 3")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.qcout)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)

                'Puts the color with hexadecimal digits setted at beginning to be of a lot of transparency 
                tempColor = GetTransparentColor(MainWindow.GetVariable("General", "HighColor"), "#30")
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(tempColor))
                'Sets the limit of the level 3 range
                seriesValues.Add(83.25)

                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                seriesValues = New List(Of Double)

                'For the series color is using this color. The color will be setted in the definitive chart creation
                'Gets the results of the first type of test
                Dim selectSerie As IEnumerable(Of GG_results) = (From s As GG_results In arrayItem Where s.TES_id_test = 1 Select s)

                'Adds the serie 1
                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.results)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.diamond)
                'Sets black color ( it will be change for the color of the series type in Chart Creator object )
                GGchart.seriesColors.Add(Colors.Black)
                ' Result series carry a single 0 in lstValues, and their points are passed through
                ' lstResults instead. Band series do the reverse: their value is the band limit
                ' and their lstResults entry is Nothing.
                seriesValues.Add(0)
                GGchart.lstValues.Add(seriesValues)

                GGchart.lstResults.Add(selectSerie.Cast(Of Object))
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.showTooltipSeries.Add(True)
                Dim tooltipSeries As String = GetItemTooltip()
                GGchart.tooltipSeries.Add(tooltipSeries)

                seriesValues = New List(Of Double)

                'Gets the results of the second type of test
                Dim selectSerie2 As IEnumerable(Of GG_results) = (From s As GG_results In arrayItem Where s.TES_id_test = 2 Select s)

                'Adds the serie 2
                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.results)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.star5)
                'Sets black color ( it will be change for the color of the series type in Chart Creator object )
                GGchart.seriesColors.Add(Colors.Black)
                seriesValues.Add(0)
                GGchart.lstValues.Add(seriesValues)

                GGchart.lstResults.Add(selectSerie2.Cast(Of Object))
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.showTooltipSeries.Add(True)
                tooltipSeries = GetItemTooltip()
                GGchart.tooltipSeries.Add(tooltipSeries)

                seriesValues = New List(Of Double)

                'Gets the results of the third type of test
                Dim selectSerie3 As IEnumerable(Of GG_results) = (From s As GG_results In arrayItem Where s.TES_id_test = 3 Select s)

                'Adds the serie 3
                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.results)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.triangle)
                'Sets black color ( it will be change for the color of the series type in Chart Creator object )
                GGchart.seriesColors.Add(Colors.Black)
                seriesValues.Add(0)
                GGchart.lstValues.Add(seriesValues)

                GGchart.lstResults.Add(selectSerie3.Cast(Of Object))
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.showTooltipSeries.Add(True)
                tooltipSeries = GetItemTooltip()
                GGchart.tooltipSeries.Add(tooltipSeries)


                'After all series are added to the chart, call the DrawChart() function in the GG_charts object to create the chart and return the object
                chaQCRanges = GGchart.DrawChart()

                'Force the rebind of chart with data
                chaQCRanges.Rebind()
            Catch ex As Exception
                ' The error is reported under the name of this method. Nothing is rethrown, so the
                ' caller carries on with the chart as it was.
                MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This builds the Levey-Jennings chart of RES_result over time, with bands at the mean and at
    ''' 1 to 3 SD either side. The Y axis is fixed at the mean plus and minus 4 SD.
    ''' </summary>
    Public Sub ChartLeveyJennings()
        If griResults.Items.Count = 0 Then
            'If there is no data shown a empty chart with a specific message for that gridview 
            Dim emptyTitle As New ChartTitle()
            emptyTitle.Content = "Levey-Jennings"
            chaLeveyJennings.DefaultView.ChartTitle = emptyTitle

            'If the grid is empty show an initial message letting know that doesnt exists information to show
            chaLeveyJennings.DefaultView.ChartArea.NoDataString = My.Resources.Resource.msg_NoData
            chaLeveyJennings.ItemsSource = Nothing
        Else
            'If there is data, then create the chart
            Dim arrayItem As New ObservableCollection(Of GG_results)

            arrayItem = New ObservableCollection(Of GG_results)(griResults.Items.OfType(Of GG_results))

            Try

                Dim maxDate As DateTime = (From d As GG_results In arrayItem Select d.RES_date).Max
                Dim minDate As DateTime = (From d As GG_results In arrayItem Select d.RES_date).Min

                Dim seriesValues As New List(Of Double)
                Dim GGchart As New ChartCreator.GG_charts
                'Specific properties for this chart type

                'Set some chart properties
                GGchart.chartTheme = ChartCreator.GG_charts.chartThemes.Office_Silver
                GGchart.axisXIsDate = True

                'Axisx and axisy is not setted automatically 
                GGchart.XAutoRange = False
                GGchart.YAutoRange = False

                'Sets no values in axis because are calculated automatically 
                GGchart.AxisXMaxValue = ""
                GGchart.AxisXMinValue = ""

                'This chart will show the values between -SD x 4 and +SD x 4 because are the max and minimun values to take care of a result is unnormal but SD and avg is needed
                'to calculate ( for that user must be put just one result in just one chart with just one type of result. Otherwise cannot be calculated
                GGchart.AxisYMaxValue = avgGrid + SDGrid + SDGrid + SDGrid + SDGrid
                GGchart.AxisYMinValue = avgGrid - SDGrid - SDGrid - SDGrid - SDGrid

                GGchart.AxisXStep = ChartCreator.GG_charts.CalculateStep(minDate, maxDate)

                'The Y axis step is equal to the SDDeviation of a result, or 1 when all results are equal
                GGchart.AxisYStep = If(SDGrid > 0, SDGrid, 1)

                GGchart.firstDate = minDate
                GGchart.lastDate = maxDate

                'The current chart (irrelevant to the function) is telerik old chart control
                GGchart.currentChart = chaLeveyJennings

                'Properties like label format and rotationAngle for the dates
                GGchart.labelFormat = "dd/MM/yyyy"
                GGchart.labelRotationAngle = 75

                'Dont show legend for this chart. The legend titles are configurated first and the legend is hiden for that point
                GGchart.showLegend = False

                'no show lines in both axis 
                GGchart.showLinesAxisX = False
                GGchart.showLinesAxisY = False

                'if there is no data , show a message to the user
                GGchart.noDataString = My.Resources.Resource.msg_NoData

                'Sets the position of legend
                GGchart.legendPosition = ChartCreator.GG_charts.legendPositions.right

                'Sets the properties names of axis X and Y to be used when load the values
                GGchart.propertyAxisX = "RES_date"
                ' This chart plots the raw RES_result values, while the QC ranges chart plots
                ' RES_deviation.
                GGchart.propertyAxisY = "RES_result"

                'Sets the chart type (points for this chart)
                GGchart.chartType = ChartCreator.GG_charts.chartTypes.points

                'Sets the title of the legend ( the legend will be hiden for the majority of point in that chart but the title will be shown always )
                GGchart.titleLegend = "Levey-Jennings"
                GGchart.titleChart = "Levey-Jennings"

                seriesValues = New List(Of Double)

                'Creates the average of the values
                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "NormalColor")))
                seriesValues.Add(avgGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average plus SD
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid + SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average plus SD x 2
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid + SDGrid + SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average plus SD x 3
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid + SDGrid + SDGrid + SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average minus SD
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid - SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average minus SD x 2
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid - SDGrid - SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                'Creates new serie for the average minus SD x 3
                seriesValues = New List(Of Double)

                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.horizontalRange)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.hexagon)
                GGchart.seriesColors.Add(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
                seriesValues.Add(avgGrid - SDGrid - SDGrid - SDGrid)
                GGchart.lstValues.Add(seriesValues) 'Adds the values to the chart
                GGchart.lstResults.Add(Nothing) 'Adds the results related to the values of the chart (irrelevant for stacked point )

                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)

                GGchart.showTooltipSeries.Add(False)
                GGchart.tooltipSeries.Add("")

                seriesValues = New List(Of Double)

                'Adds the serie of results
                GGchart.namesSeries.Add("")
                GGchart.typesSeries.Add(ChartCreator.GG_charts.serie.results)
                GGchart.pointSeries.Add(ChartCreator.GG_charts.point.circle)
                'Sets black color ( it will be change for the color of the series type in Chart Creator object )
                GGchart.seriesColors.Add(Colors.Black)
                seriesValues.Add(0)
                GGchart.lstValues.Add(seriesValues)

                ' Unlike the QC ranges chart, this series takes every row regardless of
                ' TES_id_test. All rows are therefore measured against the same mean and SD.
                GGchart.lstResults.Add(arrayItem.Cast(Of Object))
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.lstPointRanges.Add(New GG_results)
                GGchart.showTooltipSeries.Add(True)
                Dim tooltipSeries As String = GetItemTooltip()
                GGchart.tooltipSeries.Add(tooltipSeries)

                'After all series are added to the chart, call the DrawChart() function in the GG_charts object to create the chart and return the object
                chaLeveyJennings = GGchart.DrawChart()

                'Force the rebind of chart with data
                chaLeveyJennings.Rebind()

            Catch ex As Exception
                MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
            End Try
        End If

    End Sub

#End Region

#Region "Utils Functions"

    ''' <summary>
    ''' Returns the lower limit when type is exactly "LOW", and the upper limit for any other type.
    ''' The lower limit is 0 for all three tests, and the upper limits are 600, 12 and 20. A
    ''' currentTest outside 1 to 3 returns 0 for both.
    ''' </summary>
    Private Function GetTestRange(ByVal type As String) As Integer
        Dim myRange As Integer = 0
        Try
            'choosing between type of test and type of value is looking for the testrange of value 
            Select Case currentTest
                Case 1 '--House --glucosa
                    If type = "LOW" Then
                        myRange = 0  'Min value: 0
                    Else
                        myRange = 600  'Max value: 600
                    End If
                Case 2 '--House --HbA1C
                    If type = "LOW" Then
                        myRange = 0  'Min value: 0
                    Else
                        myRange = 12 'Max value: 12
                    End If
                Case 3 '--House --Microalbuminuria
                    If type = "LOW" Then
                        myRange = 0 'Min value: 0
                    Else
                        myRange = 20  'Max value: 20
                    End If
            End Select

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try

        Return myRange
    End Function

    ''' <summary>
    ''' Returns the Y axis step for currentTest: 100, 1 or 2 for tests 1, 2 and 3. Any other value
    ''' returns 0, because myStep is never assigned. On the 0 to 100 axis of ChartQCRanges, a step
    ''' of 100 leaves labels only at 0 and 100.
    ''' </summary>
    Private Function GetTestStep() As Integer
        Dim myStep As Integer
        Try
            'choosing the type of test is looking for the step of the axis 
            Select Case currentTest
                Case 1 '--House --glucosa
                    myStep = 100

                Case 2 '--House --HbA1C
                    myStep = 1

                Case 3 '--House --Microalbuminuria
                    myStep = 2
            End Select

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try

        Return myStep
    End Function

#End Region


End Class
