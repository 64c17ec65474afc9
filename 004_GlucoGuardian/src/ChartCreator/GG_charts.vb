Imports Telerik.Windows.Controls.Charting
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Reflection
Imports System.Collections.ObjectModel
Namespace ChartCreator
''' <summary>
''' Builds a RadChart from the public settings below: set the fields, then call DrawChart. DrawChart
''' can be called again to rebuild the same chart object.
''' </summary>
Public Class GG_charts
    Public currentChart As New Telerik.Windows.Controls.RadChart
    Public showLegend As Boolean 'muestra o oculta la leyenda del chart

    Public titleLegend As String 'título de la leyenda
    Public titleChart As String 'título del chart
    Public noDataString As String 'mensaje a mostrar cuando no hay datos en el chart
    Public showLinesAxisX As Boolean 'muestra o oculta las lineas en el AxisX del chart
    Public showLinesAxisY As Boolean 'muestra o oculta las lineas en el AxisY del chart
    Public labelRotationAngle As Integer 'define el angulo a usar en las etiquetas del eje X, para que queden orientadas
    Public labelFormat As String 'define el formato a aplicar en las etiquetas del eje X
    Public XAutoRange As Boolean 'define si se deben autocalcular los valores a mostrar en el eje X
    Public YAutoRange As Boolean 'define si se deben autocalcular los valores a mostrar en el eje Y
    Public AxisXMinValue As String 'establece el valor mínimo a mostrar en el eje X si no se usa el auto range
    Public AxisXMaxValue As String 'establece el valor máximo a mostrar en el eje X si no se usa el auto range
    ''' <summary>
    ''' The Y bounds are also read by vertical hour markers, whatever YAutoRange says.
    ''' </summary>
    Public AxisYMinValue As String 'establece el valor mínimo a mostrar en el eje Y si no se usa el auto range
    Public AxisYMaxValue As String 'establece el valor máximo a mostrar en el eje Y si no se usa el auto range
    Public AxisXStep As Integer
    Public AxisYStep As Double
    Public axisXIsDate As Boolean 'establece si el eje X contiene objetos de tipo fecha
    Public legendPosition As legendPositions 'permite especificart en qué posición aparece la leyenda del chart
    Public chartType As chartTypes  'define el tipo de gráfica a crear
    ''' <summary>
    ''' Entry c holds the items of series c. namesSeries, typesSeries, seriesColors, pointSeries,
    ''' tooltipSeries and showTooltipSeries are read at the same index.
    ''' </summary>
    Public lstResults As New List(Of IEnumerable(Of Object)) 'lista de resultados a pintar en el chart . Estos datos se asignan a las series para ser pintados
    Public pointSeries As New List(Of point) 'indica si las series de puntos se dibujarán como: círculos, cuadrados, etc
    Public typesSeries As New List(Of serie) 'define la colección de series que se pintarán en la gráfica
    Public seriesColors As New List(Of Color) 'colección de colores para cada serie
    Public namesSeries As New List(Of String)
    Public namesAxisX As New List(Of String)
    Public tooltipSeries As New List(Of String)
    Public showTooltipSeries As New List(Of Boolean)
    Public categoryAxisX As String 'propiedad del objeto que se usará como categoria en el eje X
    Public propertyAxisX As String 'propiedad del objeto que se usará para dar valores al Axis X
    Public propertyAxisY As String 'propiedad del objeto que se usará para dar valores al Axis Y
    ''' <summary>
    ''' Entry c is read only for range series. Its first value is the Y level of a horizontal or
    ''' qcout line, or the hour (0 to 23) of a vertical marker.
    ''' </summary>
    Public lstValues As New List(Of List(Of Double))
    ''' <summary>
    ''' Holds two objects per range series, consumed in pairs in series order. DrawRange overwrites
    ''' their axis properties.
    ''' </summary>
    Public lstPointRanges As New List(Of Object)
    ''' <summary>
    ''' With a date X axis, lastDate and firstDate bound both the axis and the horizontal ranges,
    ''' each padded by one day.
    ''' </summary>
    Public lastDate As Date
    Public firstDate As Date
    Public chartTheme As chartThemes
    Public spiderMode As Boolean = False

#Region "Private methods"

    ''' <summary>
    ''' Applies the public settings to currentChart. Any exception is passed to
    ''' MainWindow.ExceptionManagement and swallowed, so settings after the failing one are left as
    ''' they were.
    ''' </summary>
    Private Function configurarGrafica()
        Try
            If chartType = chartTypes.points Or chartType = chartTypes.points24h Then
                ' A threshold of 0 turns off RadChart sampling, so every result is plotted instead
                ' of a reduced set.
                currentChart.SamplingSettings.SamplingThreshold = 0
            End If
            'se posiciona la leyenda
            Select Case legendPosition
                Case legendPositions.top
                    currentChart.DefaultView.ChartLegendPosition = Windows.Controls.Dock.Top
                Case legendPositions.bottom
                    currentChart.DefaultView.ChartLegendPosition = Windows.Controls.Dock.Bottom
                Case legendPositions.left
                    currentChart.DefaultView.ChartLegendPosition = Windows.Controls.Dock.Left
                Case legendPositions.right
                    currentChart.DefaultView.ChartLegendPosition = Windows.Controls.Dock.Right
                Case Else 'por defecto se sitúa a la derecha de la gráfica
                    currentChart.DefaultView.ChartLegendPosition = Windows.Controls.Dock.Right
            End Select
            'se crea el título de la grafica
            Dim chartTitle As New ChartTitle
            chartTitle.Content = titleChart
            Select Case chartTheme
                Case chartThemes.Office_Black
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Office_BlackTheme())
                Case chartThemes.Office_Blue
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Office_BlueTheme())
                Case chartThemes.Office_Silver
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Office_SilverTheme())
                Case chartThemes.Summer
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.SummerTheme())
                Case chartThemes.Vista
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.VistaTheme())
                Case chartThemes.Windows7
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Windows7Theme())
                Case chartThemes.Transparent
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.TransparentTheme())
                Case chartThemes.Expression_Dark
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Expression_DarkTheme())
                Case chartThemes.Metro
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.MetroTheme())
                Case Else
                    Telerik.Windows.Controls.StyleManager.SetTheme(chartTitle, New Telerik.Windows.Controls.Office_SilverTheme())
            End Select
            currentChart.DefaultView.ChartTitle = chartTitle
            currentChart.DefaultView.ChartTitle.Visibility = Windows.Visibility.Visible
            currentChart.AnimationSettings.DefaultSeriesDelay = New TimeSpan(0)
            'se visualiza o no la leyenda del chart
            If showLegend Then
                currentChart.DefaultView.ChartLegend.Visibility = Windows.Visibility.Visible
            Else
                currentChart.DefaultView.ChartLegend.Visibility = Windows.Visibility.Collapsed
            End If
            currentChart.DefaultView.ChartLegend.Header = titleLegend
            currentChart.DefaultView.ChartArea.NoDataString = noDataString
            If showLinesAxisX Then 'muestra las lineas en el eje X
                currentChart.DefaultView.ChartArea.AxisX.StripLinesVisibility = Windows.Visibility.Visible
            Else
                currentChart.DefaultView.ChartArea.AxisX.StripLinesVisibility = Windows.Visibility.Collapsed
            End If
            If showLinesAxisY Then 'muestra las lineas en el eje Y
                currentChart.DefaultView.ChartArea.AxisY.StripLinesVisibility = Windows.Visibility.Visible
            Else
                currentChart.DefaultView.ChartArea.AxisY.StripLinesVisibility = Windows.Visibility.Collapsed
            End If
            currentChart.DefaultView.ChartArea.AxisX.LabelRotationAngle = labelRotationAngle
            currentChart.DefaultView.ChartArea.AxisX.DefaultLabelFormat = labelFormat
            currentChart.DefaultView.ChartArea.AxisX.AutoRange = XAutoRange

            ' With a date axis, the bounds are OLE Automation dates counted in days.
            If axisXIsDate Then
                If chartType = chartTypes.points24h Then
                    ' The 24-hour view always shows today, from midnight to the next midnight,
                    ' whatever dates the results carry. Results must be placed on today's date to
                    ' fall inside it.
                    currentChart.DefaultView.ChartArea.AxisX.MinValue = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).ToOADate
                    currentChart.DefaultView.ChartArea.AxisX.MaxValue = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).AddDays(1).ToOADate
                Else
                    ' One day of padding on each side keeps the first and last results off the
                    ' plot edges. The horizontal ranges in DrawRange use the same span.
                    currentChart.DefaultView.ChartArea.AxisX.MinValue = firstDate.AddDays(-1).ToOADate
                    currentChart.DefaultView.ChartArea.AxisX.MaxValue = lastDate.AddDays(1).ToOADate
                End If
            Else
                ' Non-date bounds are strings converted implicitly to numbers, so they must parse
                ' as numbers in the current culture.
                currentChart.DefaultView.ChartArea.AxisX.MinValue = AxisXMinValue
                currentChart.DefaultView.ChartArea.AxisX.MaxValue = AxisXMaxValue
            End If
            If Not XAutoRange Then
                If chartType = chartTypes.points24h Then
                    ' On an OLE date axis one unit is one day, so 1/24 (about 0.0417) is one hour.
                    ' That gives 24 ticks per day, with a label on every second tick, i.e. every
                    ' two hours.
                    currentChart.DefaultView.ChartArea.AxisX.Step = 1 / 24
                    currentChart.DefaultView.ChartArea.AxisX.LabelStep = 2
                    currentChart.DefaultView.ChartArea.AxisX.LayoutMode = AxisLayoutMode.Between
                Else
                    currentChart.DefaultView.ChartArea.AxisX.Step = AxisXStep
                End If

            End If


            currentChart.DefaultView.ChartArea.AxisY.AutoRange = YAutoRange
            ' The Y step and string bounds apply only without auto range, and the bounds must
            ' parse as numbers.
            If Not YAutoRange Then
                currentChart.DefaultView.ChartArea.AxisY.Step = AxisYStep
                currentChart.DefaultView.ChartArea.AxisY.MinValue = AxisYMinValue
                currentChart.DefaultView.ChartArea.AxisY.MaxValue = AxisYMaxValue
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

        Return currentChart
    End Function

    Private Sub PintarGrafica()
        Try
            'Pintar graficas
            If lstResults.Count = 0 Then Exit Sub
            If namesSeries.Count > 0 Then
                'contador para recorrer correctamente la lista de rangos a pintar para cada serie
                Dim contRange As Integer = 0 'se usa para saber hasta qué elemento de la lista de rangos hay que llegar para dibujar
                Dim lstLimit As Integer = 0
                If namesSeries.Count = 1 Then 'solo una serie
                    lstLimit = 0
                Else
                    lstLimit = namesSeries.Count - 1
                End If
                ' This walks every named series. The per-series lists each type reads
                ' (typesSeries, seriesColors, pointSeries, lstValues, lstResults, tooltipSeries,
                ' showTooltipSeries) are indexed by the same c and must hold at least
                ' namesSeries.Count entries. With no names the bound is -1 and nothing is drawn
                ' here.
                For c As Integer = 0 To lstLimit
                    Select Case typesSeries(c)
                        Case serie.horizontalRange, serie.qcout
                            ' Each range series consumes the next two objects of lstPointRanges,
                            ' so those pairs must appear in the same order as the range series in
                            ' typesSeries. Results series consume none.
                            DrawRange(seriesColors(c), namesSeries(c), lstValues(c), lstPointRanges(contRange), lstPointRanges(contRange + 1), propertyAxisX, propertyAxisY, pointSeries(c), typesSeries(c), "H")
                            contRange += 2
                        Case serie.verticalRange
                            DrawRange(seriesColors(c), namesSeries(c), lstValues(c), lstPointRanges(contRange), lstPointRanges(contRange + 1), propertyAxisX, propertyAxisY, pointSeries(c), typesSeries(c), "V")
                            contRange += 2
                        Case serie.results, serie.qc 'dibuja resultados 
                            ' Results series are only drawn for the two point chart types. For any
                            ' other chart type they add nothing.
                            Select Case chartType
                                Case chartTypes.points
                                    PointsChart(lstResults(c), tooltipSeries(c), showTooltipSeries(c), pointSeries(c), typesSeries(c), namesSeries(c), seriesColors(c))
                                Case chartTypes.points24h
                                    PointsChart(lstResults(c), tooltipSeries(c), showTooltipSeries(c), pointSeries(c), typesSeries(c), namesSeries(c), seriesColors(c))
                            End Select
                    End Select

                Next
            End If
            ' Bar and pie drawing is chosen by the first series type only, and it runs whether or
            ' not the range loop above ran.
            Select Case typesSeries(0)
                'si es cualquier tipo de grafica de barras, se pinta
                Case serie.bars, serie.stackedBars, serie.stackedBars100
                    For c = 0 To namesSeries.Count - 1
                        BarsChart(lstResults(c), tooltipSeries(c), showTooltipSeries(c), pointSeries(c), typesSeries(c), namesSeries(c), seriesColors(c))
                    Next
                    'si es una grafica de tarta
                Case serie.pie
                    ' Pie and doughnut draw only the first series. An empty first list leaves the
                    ' chart with no series.
                    currentChart.PaletteBrushesRepeat = False
                    If lstResults(0).Count = 0 Then Exit Sub
                    PieChart(lstResults(0), tooltipSeries(0), showTooltipSeries(0), pointSeries(0), typesSeries(0), namesSeries(0), seriesColors(0))
                Case serie.doughnut
                    currentChart.PaletteBrushesRepeat = False
                    If lstResults(0).Count = 0 Then Exit Sub
                    PieChart(lstResults(0), tooltipSeries(0), showTooltipSeries(0), pointSeries(0), typesSeries(0), namesSeries(0), seriesColors(0))
            End Select

        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a target band edge or an hour marker as a two-point line. point1 and point2 are
    ''' changed in place through reflection. They need writable properties named axisX (taking a
    ''' Date) and axisY (taking an Integer). They must also be two distinct objects: both are added
    ''' by reference, so a shared object would end up with point2's values.
    ''' </summary>
    Private Sub DrawRange(ByVal color As System.Windows.Media.Color, ByVal serieName As String, ByVal lstCurrentResults As List(Of Double), ByVal point1 As Object, ByVal point2 As Object, ByVal axisX As String, ByVal axisY As String, ByVal pointStyle As point, ByVal serieType As serie, ByVal rangeDirection As String)
        Dim coll As New ObservableCollection(Of ObservableCollection(Of Object)) 'coleccion de items , sus valores que se mapearán con sus series
        Dim rangeValues As New List(Of Object)
        Dim currentSerie As SeriesMapping = New SeriesMapping
        Try
            ' qcout lines show their name as the label of each point, while other range lines show
            ' no item labels. Tooltips are off for every range.
            If serieType = serie.qcout Then
                currentSerie = GeneratePointsSerie(currentSerie,
                                              serieName,
                                               New LineSeriesDefinition,
                                                  Cursors.Arrow,
                                                  serieName, True,
                                                  currentChart.SeriesMappings.Count,
                                                  axisX,
                                                  axisY,
                                                  color,
                                                  color,
                                                  color,
                                                  color,
                                                  "", False, pointStyle, serieType)

            Else
                currentSerie = GeneratePointsSerie(currentSerie,
                                              serieName,
                                               New LineSeriesDefinition,
                                                  Cursors.Arrow,
                                                  "", False,
                                                  currentChart.SeriesMappings.Count,
                                                  axisX,
                                                  axisY,
                                                  color,
                                                  color,
                                                  color,
                                                  color,
                                                  "", False, pointStyle, serieType)

            End If
            'se generan los dos puntos para la serie, que son los que van a indicar la zona
            If rangeDirection = "H" Then
                ' si el chart es de tipo puntos, se crean dos puntos
                If chartType = chartTypes.points Then
                    'punto 1
                    For Each propInfo As PropertyInfo In point1.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor el día anterior al primer dia de resultados
                            ' The line spans from the day before firstDate to the day after
                            ' lastDate. This is the same padded span configurarGrafica gives the X
                            ' axis, so the band crosses the whole plot.
                            propInfo.SetValue(point1, firstDate.AddDays(-1), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el primer resultado en la lista de datos asignada
                            ' CInt rounds to the nearest integer with ties to even, so a level of
                            ' 7.5 draws at 8 and 6.5 at 6. Decimals in lstValues are not kept.
                            propInfo.SetValue(point1, CInt(lstCurrentResults(0)), Nothing)
                        End If

                    Next
                    rangeValues.Add(point1)

                    'punto2
                    For Each propInfo As PropertyInfo In point2.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor el día posterior al último día de resultados
                            propInfo.SetValue(point2, lastDate.AddDays(1), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el primer resultado en la lista de datos asignada
                            propInfo.SetValue(point2, CInt(lstCurrentResults(0)), Nothing)
                        End If

                    Next
                    rangeValues.Add(point2)
                ElseIf chartType = chartTypes.points24h Then
                    ' In the 24-hour chart the line runs from today's midnight to 23:59, inside
                    ' the axis range of midnight to the next midnight.
                    For Each propInfo As PropertyInfo In point1.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor el inicio del día actual
                            propInfo.SetValue(point1, New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el primer resultado en la lista de datos asignada
                            propInfo.SetValue(point1, CInt(lstCurrentResults(0)), Nothing)
                        End If

                    Next
                    rangeValues.Add(point1)

                    'punto2
                    For Each propInfo As PropertyInfo In point2.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor el final del día actual
                            propInfo.SetValue(point2, New Date(Now.Year, Now.Month, Now.Day, 23, 59, 0), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el primer resultado en la lista de datos asignada
                            propInfo.SetValue(point2, CInt(lstCurrentResults(0)), Nothing)
                        End If

                    Next
                    rangeValues.Add(point2)
                End If

            ElseIf rangeDirection = "V" Then
                'punto1
                If chartType = chartTypes.points24h Then
                    ' Vertical markers are drawn only in the 24-hour chart. Both points sit at the
                    ' same hour, taken from the first value of lstValues. That hour must be 0 to
                    ' 23, or the Date constructor throws and nothing is added for this series.
                    For Each propInfo As PropertyInfo In point1.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor el numero de hora a dibujar
                            propInfo.SetValue(point1, New Date(Now.Year, Now.Month, Now.Day, CInt(lstCurrentResults(0)), 0, 0), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el primer valor del eje y
                            ' The marker spans from AxisYMinValue to AxisYMaxValue. These must
                            ' hold numeric text even when YAutoRange is on, since CInt converts
                            ' them here.
                            propInfo.SetValue(point1, CInt(AxisYMinValue), Nothing)
                        End If

                    Next
                    rangeValues.Add(point1)

                    'punto2
                    For Each propInfo As PropertyInfo In point2.GetType().GetProperties()
                        If propInfo.Name = axisX Then 'se asigna como valor al punto final, la hora a marcar
                            propInfo.SetValue(point2, New Date(Now.Year, Now.Month, Now.Day, CInt(lstCurrentResults(0)), 0, 0), Nothing)
                        ElseIf propInfo.Name = axisY Then 'se asigna como valor para el eje Y, el ultimo valor del eje y
                            propInfo.SetValue(point2, CInt(AxisYMaxValue), Nothing)
                        End If

                    Next
                    rangeValues.Add(point2)
                End If
            End If
            ' This appends to the collection already bound instead of replacing it, so earlier
            ' series keep their data. The mapping and its collection must each be added exactly
            ' once, together, or every later series reads the wrong collection. ItemsSource is
            ' reassigned so the chart picks up the grown collection.
            If Not currentChart.ItemsSource Is Nothing Then coll = currentChart.ItemsSource
            ' A range with an unhandled direction or chart type still adds an empty collection and
            ' its mapping, which keeps the indices of later series aligned.
            coll.Add(New ObservableCollection(Of Object)(rangeValues))
            currentChart.SeriesMappings.Add(currentSerie)
            currentChart.ItemsSource = coll
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub
    Private Sub PointsChart(ByVal lstCurrentResults As IEnumerable(Of Object), ByVal tooltipFormat As String, ByVal showTooltip As Boolean, ByVal pointStyle As point, ByVal serieType As serie, ByVal name As String, ByVal color As System.Windows.Media.Color)
        Try
            Dim currentSerie As SeriesMapping = New SeriesMapping
            ' qc series are drawn as a line joining their points, and other results as scatter
            ' points. Item labels are prepared but hidden.
            If serieType = serie.qc Then
                currentSerie = GeneratePointsSerie(currentSerie, name,
                                                   New LineSeriesDefinition,
                                                   Cursors.Cross,
                                                   My.Resources.Resource.msg_Result + ": #Y{###.##}",
                                                   False,
                                                   currentChart.SeriesMappings.Count(),
                                                   propertyAxisX,
                                                   propertyAxisY,
                                                   color,
                                                   color,
                                                   color,
                                                   color,
                                                   tooltipFormat,
                                                   showTooltip, pointStyle, serieType)
            Else
                currentSerie = GeneratePointsSerie(currentSerie, name,
                                                   New ScatterSeriesDefinition,
                                                   Cursors.Cross,
                                                   My.Resources.Resource.msg_Result + ": #Y{###.##}",
                                                   False,
                                                   currentChart.SeriesMappings.Count(),
                                                   propertyAxisX,
                                                   propertyAxisY,
                                                   color,
                                                   color,
                                                   color,
                                                   color,
                                                   tooltipFormat,
                                                   showTooltip, pointStyle, serieType)
            End If

            Dim coll As New ObservableCollection(Of ObservableCollection(Of Object)) 'coleccion de items , sus valores que se mapearán con sus series

            currentChart.SeriesMappings.Add(currentSerie)
            If currentChart.ItemsSource Is Nothing Then
            Else
                coll = currentChart.ItemsSource
            End If
            coll.Add(New ObservableCollection(Of Object)(lstCurrentResults))
            currentChart.ItemsSource = coll
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub
    Private Sub BarsChart(ByVal lstCurrentResults As IEnumerable(Of Object), ByVal tooltipFormat As String, ByVal showTooltip As Boolean, ByVal pointStyle As point, ByVal serieType As serie, ByVal name As String, ByVal color As System.Windows.Media.Color)
        Try
            Dim currentSerie As SeriesMapping = New SeriesMapping
            Select Case serieType
                Case serie.bars
                    currentChart.SeriesMappings.Add(GenerateBarsSerie(currentSerie,
                                                                      name,
                                                                      New BarSeriesDefinition(),
                                                                      Cursors.Cross, labelFormat, False,
                                                                      currentChart.SeriesMappings.Count(),
                                                                      categoryAxisX,
                                                                      propertyAxisY,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      tooltipFormat,
                                                                      showTooltip, _
                                                                      pointStyle, serieType))
                Case serie.stackedBars
                    currentChart.SeriesMappings.Add(GenerateBarsSerie(currentSerie,
                                                                      name,
                                                                      New StackedBarSeriesDefinition(),
                                                                      Cursors.Cross,
                                                                      labelFormat, False,
                                                                      currentChart.SeriesMappings.Count(),
                                                                      categoryAxisX,
                                                                      propertyAxisY,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      tooltipFormat,
                                                                      showTooltip,
                                                                      pointStyle, serieType))
                Case serie.stackedBars100
                    currentChart.SeriesMappings.Add(GenerateBarsSerie(currentSerie,
                                                                      name,
                                                                      New StackedBar100SeriesDefinition(),
                                                                      Cursors.Cross,
                                                                      labelFormat, False,
                                                                      currentChart.SeriesMappings.Count(),
                                                                      categoryAxisX,
                                                                      propertyAxisY,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      color,
                                                                      tooltipFormat,
                                                                      showTooltip, pointStyle, serieType))
            End Select
            ' The palette is replaced only when the first colour differs from the default Color
            ' value, and it is rebuilt from all of seriesColors on every call. GenerateBarsSerie
            ' applies no colour of its own, so bar colours come from this palette.
            If seriesColors(0) <> Nothing Then
                currentChart.DefaultView.ChartArea.PaletteBrushes.Clear()
                For Each col As System.Windows.Media.Color In seriesColors
                    currentChart.DefaultView.ChartArea.PaletteBrushes.Add(New SolidColorBrush(col))
                Next
            End If
            ' The whole lstResults is bound, not only this series' list. Each bar series finds its
            ' own list through CollectionIndex, which matches its position only because bar series
            ' are the first mappings added after DrawChart clears them.
            currentChart.ItemsSource = lstResults
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub
    Private Sub PieChart(ByVal lstCurrentResults As IEnumerable(Of Object), ByVal tooltipFormat As String, ByVal showTooltip As Boolean, ByVal pointStyle As point, ByVal serieType As serie, ByVal name As String, ByVal color As System.Windows.Media.Color)
        Try
            Dim currentSerie As SeriesMapping = New SeriesMapping
            Select Case serieType
                Case serie.pie
                    currentChart.SeriesMappings.Add(GeneratePieSerie(currentSerie,
                         name,
                         New PieSeriesDefinition(),
                         Cursors.Cross,
                        labelFormat, False,
                         currentChart.SeriesMappings.Count(),
                         categoryAxisX,
                         propertyAxisY,
                         tooltipFormat,
                         showTooltip, pointStyle, serieType))
                Case serie.doughnut
                    currentChart.SeriesMappings.Add(GeneratePieSerie(currentSerie,
                          name,
                          New DoughnutSeriesDefinition(),
                          Cursors.Cross,
                          labelFormat, False,
                          currentChart.SeriesMappings.Count(),
                          categoryAxisX,
                          propertyAxisY,
                          tooltipFormat,
                          showTooltip, pointStyle, serieType))
            End Select
            ' Pie and doughnut bind the single list directly, not a list of lists, so each item is
            ' one slice whose category comes from categoryAxisX.
            currentChart.ItemsSource = lstCurrentResults
            ' The same palette rule as in BarsChart applies: the palette is replaced only when the
            ' first colour is not the default value.
            If seriesColors(0) <> Nothing Then
                currentChart.DefaultView.ChartArea.PaletteBrushes.Clear()
                For Each col As System.Windows.Media.Color In seriesColors
                    currentChart.DefaultView.ChartArea.PaletteBrushes.Add(New SolidColorBrush(col))
                Next
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Fills a points or line series mapping and returns it. X maps to XValue, so the property
    ''' named by X must hold a number or a date. If an exception is caught, the partly filled
    ''' mapping is still returned and the caller adds it.
    ''' </summary>
    Private Function GeneratePointsSerie(ByVal serie As SeriesMapping, _
                                    ByVal legendLabel As String, _
                                    ByVal serieType As ISeriesDefinition, _
                                    ByVal cursorType As Cursor, _
                                                ByVal itemLabelFormat As String, _
                                                ByVal showItemLabels As Boolean, _
                                    ByVal collectionIndex As Integer, _
                                    ByVal X As String, _
                                    ByVal Y As String, _
                                                ByVal pointColor As System.Windows.Media.Color, _
                                                ByVal pointBorderColor As System.Windows.Media.Color, _
                                                ByVal lineColor As System.Windows.Media.Color, _
                                                ByVal pointLabelColor As System.Windows.Media.Color, _
                                                ByVal tooltipFormat As String, _
               ByVal showTooltip As Boolean, ByVal pointStyle As point, ByVal pointType As serie)
        Try
            'se genera serie y se pinta
            Dim styleRezagados As Style = New Style
            styleRezagados.Setters.Add(New Setter(PointMark.SizeProperty, 2.0))
            Dim styleIntociables As Style = New Style
            styleIntociables.Setters.Add(New Setter(PointMark.SizeProperty, 5.0))
            Dim styleRess As Style = New Style
            styleRess.Setters.Add(New Setter(PointMark.SizeProperty, 10.0))

            serie.LegendLabel = legendLabel 'label de la serie, lo que aparece en la leyenda
            serie.SeriesDefinition = serieType 'tipo de series a crear: lineas, barras, puntos,etc
            serie.SeriesDefinition.Appearance.Cursor = cursorType
            ' These cases are the numeric values of the serie enum. 1 and 2 (range lines) and 8
            ' (qcout) get 2-pixel markers, and 0 and 9 (results, qc) get 5-pixel markers. qcout
            ' also gets a stroke thickness of 80. Any other type keeps the definition's default
            ' marker.
            Select Case pointType
                Case 1, 2
                    serie.SeriesDefinition.PointMarkItemStyle = styleRezagados
                Case 0, 9
                    serie.SeriesDefinition.PointMarkItemStyle = styleIntociables
                Case 8
                    serie.SeriesDefinition.PointMarkItemStyle = styleRezagados
                    serie.SeriesDefinition.Appearance.StrokeThickness = 80
            End Select

            serie.SeriesDefinition.ItemLabelFormat = itemLabelFormat 'formato de las etiquetas de los elementos a pintar en los puntos dela serie
            serie.SeriesDefinition.ShowItemLabels = showItemLabels ' muestra o no las etiquetas
            Select Case pointStyle
                Case point.circle
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Circle
                Case point.star8
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Star8
                Case point.star5
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Star5
                Case point.diamond
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Diamond
                Case point.hexagon
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Hexagon
                Case point.roundedSquare
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.RoundedSquare
                Case point.square
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Square
                Case point.triangle
                    serie.SeriesDefinition.Appearance.PointMark.Shape = MarkerShape.Triangle
            End Select
            serie.SeriesDefinition.ShowItemToolTips = showTooltip 'muestra o no el ToolTip
            serie.SeriesDefinition.ItemToolTipFormat = tooltipFormat
            ' CollectionIndex picks which inner collection of ItemsSource this series reads.
            ' Callers pass SeriesMappings.Count before adding the mapping, so it equals the
            ' position the matching collection takes when it is appended next.
            serie.CollectionIndex = collectionIndex 'indice que toma el punto en el Mapeo con la colección de items que se van a pintar
            serie.ItemMappings.Add(New ItemMapping(X, DataPointMember.XValue)) 'valor del eje X de la serie
            serie.ItemMappings.Add(New ItemMapping(Y, DataPointMember.YValue)) 'valor del eje Y
            serie.SeriesDefinition.Appearance.PointMark.Fill = New SolidColorBrush(pointColor)
            serie.SeriesDefinition.Appearance.PointMark.Stroke = New SolidColorBrush(pointBorderColor)
            serie.SeriesDefinition.Appearance.Stroke = New SolidColorBrush(lineColor)

            ' The series fill takes the label colour argument. Every caller here passes one colour
            ' for all four colour arguments.
            serie.SeriesDefinition.Appearance.Fill = New SolidColorBrush(pointLabelColor)
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

        Return serie
    End Function

    ''' <summary>
    ''' X maps to XCategory, so bars are grouped by the value of the categoryAxisX property. The
    ''' cursor, colour, item label visibility and marker arguments are not applied.
    ''' </summary>
    Private Function GenerateBarsSerie(ByVal serie As SeriesMapping, _
                                    ByVal legendLabel As String, _
                                    ByVal serieType As ISeriesDefinition, _
                                    ByVal cursorType As Cursor, _
                                                ByVal itemLabelFormat As String, _
                                                ByVal showItemLabels As Boolean, _
                                    ByVal collectionIndex As Integer, _
                                        ByVal X As String, _
                                        ByVal Y As String, _
                                                ByVal pointColor As System.Windows.Media.Color, _
                                                ByVal pointBorderColor As System.Windows.Media.Color, _
                                                 ByVal lineColor As System.Windows.Media.Color, _
                                                ByVal pointLabelColor As System.Windows.Media.Color, _
                                     ByVal tooltipFormat As String, _
                ByVal showTooltip As Boolean, ByVal pointStyle As point, ByVal pointType As serie)
        Try
            serie.LegendLabel = legendLabel 'label de la serie, lo que aparece en la leyenda
            serie.CollectionIndex = collectionIndex 'indice que toma el punto en el Mapeo con la colección de items que se van a pintar
            serie.SeriesDefinition = serieType 'tipo de series a crear: lineas, barras, puntos,etc
            serie.SeriesDefinition.ShowItemToolTips = showTooltip 'muestra o no el ToolTip
            serie.SeriesDefinition.ItemToolTipFormat = tooltipFormat
            serie.SeriesDefinition.ItemLabelFormat = itemLabelFormat 'formato de las etiquetas de los elementos a pintar en los puntos dela serie
            serie.ItemMappings.Add(New ItemMapping(X, DataPointMember.XCategory)) 'valor del eje X de la serie
            serie.ItemMappings.Add(New ItemMapping(Y, DataPointMember.YValue)) 'valor del eje Y
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

        Return serie

    End Function
    Private Function GeneratePieSerie(ByVal serie As SeriesMapping, _
                                  ByVal legendLabel As String, _
                                  ByVal serieType As ISeriesDefinition, _
                                  ByVal cursorType As Cursor, _
                                              ByVal itemLabelFormat As String, _
                                              ByVal showItemLabels As Boolean, _
                                  ByVal collectionIndex As Integer, _
                                      ByVal X As String, _
                                      ByVal Y As String, _
                                       ByVal tooltipFormat As String, _
                                  ByVal showTooltip As Boolean, _
                                  ByVal pointStyle As point, _
                                  ByVal pointType As serie)
        Try
            serie.LegendLabel = legendLabel 'label de la serie, lo que aparece en la leyenda
            ' The definition is recognised by the text of its type name. In spider mode the labels
            ' sit on connectors and the radius factor is set to 0.5.
            If InStr(serieType.GetType().ToString, "Doughnut") > 0 Then
                If spiderMode Then
                    DirectCast(DirectCast(serieType, DoughnutSeriesDefinition), RadialSeriesDefinition).RadiusFactor = 0.5
                    DirectCast(DirectCast(serieType, DoughnutSeriesDefinition), RadialSeriesDefinition).LabelSettings.ShowConnectors = True
                    DirectCast(DirectCast(serieType, DoughnutSeriesDefinition), RadialSeriesDefinition).LabelSettings.SpiderModeEnabled = True
                End If
            End If
            If InStr(serieType.GetType().ToString, "Pie") > 0 Then
                If spiderMode Then
                    DirectCast(DirectCast(serieType, PieSeriesDefinition), RadialSeriesDefinition).RadiusFactor = 0.5
                    DirectCast(DirectCast(serieType, PieSeriesDefinition), RadialSeriesDefinition).LabelSettings.ShowConnectors = True
                    DirectCast(DirectCast(serieType, PieSeriesDefinition), RadialSeriesDefinition).LabelSettings.SpiderModeEnabled = True
                End If
            End If

            collectionIndex += 1 'indice que toma el punto en el Mapeo con la colección de items que se van a pintar
            serie.SeriesDefinition = serieType 'tipo de series a crear: lineas, barras, puntos,etc
            serie.SeriesDefinition.ShowItemToolTips = showTooltip 'muestra o no el ToolTip
            serie.SeriesDefinition.ItemToolTipFormat = tooltipFormat
            serie.SeriesDefinition.ItemLabelFormat = itemLabelFormat 'formato de las etiquetas de los elementos a pintar en los puntos dela serie
            serie.ItemMappings.Add(New ItemMapping(X, DataPointMember.XCategory)) 'valor del eje X de la serie
            serie.ItemMappings.Add(New ItemMapping(Y, DataPointMember.YValue)) 'valor del eje Y

        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

        Return serie

    End Function

#End Region
    Public Enum legendPositions
        top
        bottom
        left
        right
    End Enum
    Public Enum chartTypes
        points
        points24h
        bars
        pie
        doughnut
    End Enum
    ''' <summary>
    ''' The numeric order of these members matters. GeneratePointsSerie picks marker styles by the
    ''' numbers 0, 1, 2, 8 and 9, which are results, horizontalRange, verticalRange, qcout and qc.
    ''' Adding or reordering members before qc changes which series get which style.
    ''' </summary>
    Public Enum serie
        results
        horizontalRange
        verticalRange
        bars
        stackedBars
        stackedBars100
        pie
        doughnut
        qcout
        qc
    End Enum

    Public Enum point
        circle
        diamond
        hexagon
        square
        roundedSquare
        star5
        star8
        triangle
    End Enum
    Public Enum chartThemes
        Office_Black
        Office_Blue
        Office_Silver
        Summer
        Vista
        Windows7
        Transparent
        Expression_Dark
        Metro
    End Enum

    Public Function DrawChart() As Telerik.Windows.Controls.RadChart
        ' Both are cleared first because DrawRange and PointsChart append to the existing
        ' ItemsSource and derive CollectionIndex from the mapping count. Drawing twice without
        ' this would duplicate series and shift indices. Configuration runs before painting so the
        ' axis ranges are in place when series are added.
        currentChart.SeriesMappings.Clear()
        currentChart.ItemsSource = Nothing
        configurarGrafica()
        PintarGrafica()
        Return currentChart
    End Function
    ''' <summary>
    ''' Returns an X axis step in days from the padded span, counted from the day before dateMin to
    ''' the day after dateMax. Spans under 6 add 1, and longer ones are divided by 4, with the
    ''' result rounded into the Long with ties to even. For example, the 1st to the 3rd gives a span
    ''' of 4 and a step of 5, and the 1st to the 10th gives 11 and a step of 3 (from 2.75). A span
    ''' of 10 gives 2.5, which rounds to 2. If an exception is caught, the value assigned so far is
    ''' returned, 0 if none.
    ''' </summary>
    Public Shared Function CalculateStep(ByVal dateMin As Date, ByVal dateMax As Date) As Long
        Try
            CalculateStep = DateDiff(DateInterval.Day, dateMin.AddDays(-1), dateMax.AddDays(1))
            If CalculateStep < 6 Then
                CalculateStep += 1

            Else
                CalculateStep = CalculateStep / 4
            End If

        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodInfo.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Function

End Class
End Namespace
