' Colors each result value against its low and high limits, and computes count, mean, standard
' deviation and coefficient of variation for the results page. It also fills the page's filter
' combo boxes from the loaded results. GetStatistics reports each figure as a pair: the items the
' grid holds now, then every entry of lstResults whose type and test match currentType and
' currentTest. InitializeCombos calls ResetCombos first, so running it again rebuilds the lists
' instead of adding to them.
Imports System.Windows
Imports System.Windows.Media
Imports GlucoGuardian.Business.Logic
Imports GlucoGuardian.Business.Logic.Objects
Imports System.Collections.ObjectModel
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Data
Partial Public Class Results
    Inherits System.Windows.Controls.Page


#Region "Attributes"

#End Region

#Region "Embedded Methods"

    ''' <summary>
    ''' Sets the sender's Foreground from the GG_results found two parents up. A zero result with a
    ''' non-empty incidence shows black. Otherwise the result is compared with the limits, and both
    ''' limits count as normal. With low 70 and high 180, a result of 65 takes LowColor, 70 or 180
    ''' take NormalColor, and 181 takes HighColor. Each color is read as a string from the "General"
    ''' settings and converted to a brush.
    ''' </summary>
    Private Sub GetResultColor(sender As System.Object, e As RoutedEventArgs)
        Dim res As GG_results = New GG_results
        Try
            ' Sender is late-bound, so a control without two parents, or a DataContext that is not
            ' a GG_results, raises an error that the Catch block handles.
            res = sender.Parent.Parent.Datacontext
            If res.RES_result = 0 And Not res.RES_incidence = "" Then
                sender.Foreground = Brushes.Black
            ElseIf res.RES_result < res.RES_low Then
                sender.Foreground = New SolidColorBrush(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "LowColor")))
            ElseIf res.RES_result >= res.RES_low And res.RES_result <= res.RES_high Then
                sender.Foreground = New SolidColorBrush(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "NormalColor")))
            ElseIf res.RES_result > res.RES_high Then
                sender.Foreground = New SolidColorBrush(ColorConverter.ConvertFromString(MainWindow.GetVariable("General", "HighColor")))
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each standard deviation divides by the count (N), not by N minus one. For results 100, 120
    ''' and 140, the mean is 120 and the squared deviations sum to 800. Then 800 / 3 ≈ 266.7 gives
    ''' an SD of ≈16.3 and a CV of ≈13.6%.
    ''' </summary>
    Private Sub GetStatistics()
        Try

            Dim N As Long
            Dim sd As Double

            Dim media As Double
            Dim cv As Double

            Dim lstGrid As List(Of GG_results) = New List(Of GG_results)
            lstGrid = griResults.Items.Cast(Of GG_results).ToList()

            N = lstGrid.Count

            avgGrid = 0

            ' An empty grid leaves the average at 0 instead of dividing by zero.
            If Not lstGrid.Count = 0 Then
                avgGrid = lstGrid.Select(Function(Rs) Rs.RES_result).Sum() / lstGrid.Count
            Else
                avgGrid = 0
            End If

            SDGrid = 0
            If Not lstGrid.Count = 0 Then
                For Each res As GG_results In lstGrid
                    SDGrid += (res.RES_result - avgGrid) ^ 2
                Next
                SDGrid = Math.Sqrt(SDGrid / N)
            Else
                SDGrid = 0
            End If

            CVGrid = 0

            ' CV stays 0 when either the SD or the mean is zero, which also avoids dividing by a
            ' zero mean.
            If Not SDGrid = 0 And Not avgGrid = 0 Then
                CVGrid = (SDGrid / avgGrid) * 100
            Else
                CVGrid = 0
            End If

            ' This count is the denominator of the second figure in every button, so zero matching
            ' results gives 0 for the mean and SD.
            Dim maxRes As Long = lstResults.Where(AddressOf MatchesCurrentTypeAndTest).Count()

            btnTotal.Content = My.Resources.Resource.msg_Total & ": " & N & " / " & maxRes

            media = If(maxRes = 0, 0, lstResults.Where(AddressOf MatchesCurrentTypeAndTest).Sum(Function(r) r.RES_result) / maxRes)

            ' The pattern "###,##0.#" groups thousands and shows at most one decimal, so 1234.56
            ' is shown as "1,234.6".
            btnAverage.Content = My.Resources.Resource.msg_Average & ": " & Format(avgGrid, "###,##0.#") & " / " & Format(media, "###,##0.#")

            If Not maxRes = 0 Then
                For Each c As GG_results In lstResults.Where(AddressOf MatchesCurrentTypeAndTest)
                    sd = sd + ((c.RES_result - media) ^ 2)
                Next
                sd = Math.Sqrt(sd / maxRes)
            Else
                sd = 0
            End If

            btnSD.Content = "SD: " & Format(SDGrid, "###,##0.#") & " / " & Format(sd, "###,##0.#")

            If Not sd = 0 And Not media = 0 Then
                cv = (sd / media) * 100
            Else
                cv = 0
            End If

            btnCV.Content = "CV: " & Format(CVGrid, "###,##0.#") & " / " & Format(cv, "###,##0.#") & "%"

        Catch ex As Exception
            MainWindow.ExceptionManagement(Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' GetStatistics' second figures count the loaded results of the page's type and test.
    ''' </summary>
    Private Function MatchesCurrentTypeAndTest(ByVal res As GG_results) As Boolean
        Return res.RES_type = currentType And res.TES_id_test = currentTest
    End Function

    ''' <summary>
    ''' Each combo receives one entry per distinct non-null value in lstResults, sorted ascending.
    ''' Services, operators, analyzers and patients start with an empty entry, but control, level
    ''' and reactive do not.
    ''' </summary>
    Private Sub InitializeCombos()
        Try
            ResetCombos()

            cmbServices.Items.Add("")
            ' Group By reduces the rows to one row per distinct key, and the final Order By sorts
            ' those keys.
            For Each ser In (From rs As GG_results In lstResults Where
                             Not rs.SER_description Is Nothing Order By rs.SER_description
                             Group By rs.SER_description Into g = Group Order By SER_description)

                cmbServices.Items.Add(ser.SER_description)
            Next

            cmbOperators.Items.Add("")
            For Each ope In (From rs As GG_results In lstResults Where
                             Not rs.RES_operator Is Nothing Order By rs.RES_operator
                             Group By rs.RES_operator Into g = Group Order By RES_operator)

                cmbOperators.Items.Add(ope.RES_operator)
            Next

            cmbAnalyzers.Items.Add("")
            For Each ana In (From rs As GG_results In lstResults Where
                             Not rs.ANA_factory_number Is Nothing Order By rs.ANA_factory_number
                             Group By rs.ANA_factory_number Into g = Group Order By ANA_factory_number)

                cmbAnalyzers.Items.Add(ana.ANA_factory_number)
            Next

            For Each xCont In (From rs As GG_results In lstResults Where
                             Not rs.RES_control Is Nothing Order By rs.RES_control
                             Group By rs.RES_control Into g = Group Order By RES_control)

                cmbControl.Items.Add(xCont.RES_control)
            Next

            For Each xLevel In (From rs As GG_results In lstResults Where
                             Not rs.RES_level Is Nothing Order By rs.RES_level
                             Group By rs.RES_level Into g = Group Order By RES_level)

                cmbLevel.Items.Add(xLevel.RES_level)
            Next

            For Each xReact In (From rs As GG_results In lstResults Where
                             Not rs.RES_reactive Is Nothing Order By rs.RES_reactive
                             Group By rs.RES_reactive Into g = Group Order By RES_reactive)

                cmbReactive.Items.Add(xReact.RES_reactive)
            Next

            cmbPatients.Items.Add("")
            For Each xPat In (From rs As GG_results In lstResults Where
                             Not rs.PAT_history_number Is Nothing Order By rs.PAT_history_number
                             Group By rs.PAT_history_number Into g = Group Order By PAT_history_number)

                cmbPatients.Items.Add(xPat.PAT_history_number)
            Next

            ' Periods are bound through ItemsSource, so assigning it again replaces the list.
            ' ResetCombos leaves this combo alone because WPF throws when Items is cleared while
            ' ItemsSource is set.
            cmbPeriods.ItemsSource = MainWindow.lstPeriods

        Catch ex As Exception
            MainWindow.ExceptionManagement(Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the seven combos that InitializeCombos fills with Items.Add, so rebuilding them does
    ''' not duplicate entries.
    ''' </summary>
    Private Sub ResetCombos()
        Try
            cmbAnalyzers.Items.Clear()

            cmbOperators.Items.Clear()

            cmbPatients.Items.Clear()

            cmbServices.Items.Clear()

            cmbControl.Items.Clear()

            cmbLevel.Items.Clear()

            cmbReactive.Items.Clear()
        Catch ex As Exception
            MainWindow.ExceptionManagement(Reflection.MethodBase.GetCurrentMethod().Name.ToString(), ex)
        End Try
    End Sub

#End Region

End Class
