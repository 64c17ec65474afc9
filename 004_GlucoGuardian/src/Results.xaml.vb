' Code-behind for a results page: when it loads, it picks the visible tabs and the result type
' from the logged-in user's type and fills the test and section combos. It then loads rows through
' DAO.GetResults, using a filter string built from the date pickers, currentType and the allowed
' sections. The shared field currentType and the items in cmbSections must be set before
' InitializeResults runs. For QC rows, each RES_deviation is computed in place before the list is
' bound to griResults. Each method catches its own errors and passes its name to
' MainWindow.ExceptionManagement.
#Region " Imports "

Imports System.Linq
Imports System.Reflection
Imports System.Windows.Controls
Imports GlucoGuardian.Business.Logic
Imports GlucoGuardian.Business.Logic.Objects
Imports System.Collections.ObjectModel
Imports Telerik.Windows.Controls
Imports GlucoGuardian_DAO

#End Region

Partial Public Class Results
    Inherits System.Windows.Controls.Page

#Region " Data members "

    ''' <summary>
    ''' Replaced by a new collection on every InitializeResults call and bound to griResults; it
    ''' holds only rows of currentType.
    ''' </summary>
    Private lstResults As New ObservableCollection(Of GG_results)
    ''' <summary>
    ''' Goes into the RES_type clause of the filter and decides whether QC deviations are computed;
    ''' VerifyUserType changes it only for ENDOCRINE and LAB users.
    ''' </summary>
    Private currentType As String = "RES"
    Private currentTest As Integer = 1
    Private currentChart As String = "ChartGlobal"
    Private avgGrid As Double
    Private CVGrid As Double
    Private SDGrid As Double
    ''' <summary>
    ''' Zero means no single section is chosen, so InitializeResults filters on every section listed
    ''' in cmbSections.
    ''' </summary>
    Private SEC_id_section As Integer = 0

#End Region

#Region " Constructor "

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region " Event handlers "

    Private Sub Results_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        Try
            ' VerifyUserType must set currentType, and InitializeSections must fill cmbSections,
            ' before InitializeResults builds its filter; an exception raised directly here skips
            ' every later step.
            VerifyUserType()
            datTo.SelectedDate = Now
            ' The start date is ShowLast days before today, so ShowLast 30 gives today minus 30
            ' days; a non-numeric value makes CInt throw.
            datFrom.SelectedDate = DateAdd(DateInterval.Day, -CInt(MainWindow.GetVariable("General", "ShowLast")), Today)
            cmbResultsTests.ItemsSource = DAO.GetTests("", "")
            cmbResultsTests.SelectedIndex = 0
            cmbQCTests.ItemsSource = DAO.GetTests("", "")
            cmbQCTests.SelectedIndex = 0
            InitializeSections()
            InitializeResults(SEC_id_section)
            MOD_GG_utils.InitializeRanges(MainWindow.GetVariable("Test", "GLU_ranges"))
            ApplyFilter()
            InitializeCombos()
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

#End Region

#Region " Methods "

    Private Sub VerifyUserType()
        Try
            ' The user type string is matched against the enum names. ADMIN matches but changes
            ' nothing, and an unmatched type also leaves the defaults; MANAGER shows the errors
            ' tab but keeps currentType "RES".
            Select Case MainWindow.logedUser.USE_type
                Case MainWindow.UserType.ADMIN.ToString
                Case MainWindow.UserType.ENDOCRINE.ToString
                    tabResults.Visibility = Windows.Visibility.Visible
                    tabGlobal.Visibility = Windows.Visibility.Visible
                    tabService.Visibility = Windows.Visibility.Visible
                    tab24h.Visibility = Windows.Visibility.Visible
                    tabLineal.Visibility = Windows.Visibility.Visible
                    tabQC.Visibility = Windows.Visibility.Collapsed
                    tabQCRanges.Visibility = Windows.Visibility.Collapsed
                    TabLJ.Visibility = Windows.Visibility.Collapsed
                    tabErrors.Visibility = Windows.Visibility.Collapsed
                    currentType = "RES"
                    currentChart = "ChartGlobal"
                    tabGlobal.IsSelected = True
                Case MainWindow.UserType.LAB.ToString
                    tabResults.Visibility = Windows.Visibility.Collapsed
                    tabGlobal.Visibility = Windows.Visibility.Collapsed
                    tabService.Visibility = Windows.Visibility.Collapsed
                    tab24h.Visibility = Windows.Visibility.Collapsed
                    tabLineal.Visibility = Windows.Visibility.Collapsed
                    tabQC.Visibility = Windows.Visibility.Visible
                    tabQCRanges.Visibility = Windows.Visibility.Visible
                    TabLJ.Visibility = Windows.Visibility.Visible
                    tabErrors.Visibility = Windows.Visibility.Collapsed
                    ' LAB users see only quality-control tabs, so results are filtered on RES_type
                    ' 'QC' and get deviations computed.
                    currentType = "QC"
                    currentChart = "ChartQCRanges"
                    tabQCRanges.IsSelected = True
                Case MainWindow.UserType.MANAGER.ToString
                    tabResults.Visibility = Windows.Visibility.Collapsed
                    tabGlobal.Visibility = Windows.Visibility.Visible
                    tabService.Visibility = Windows.Visibility.Visible
                    tab24h.Visibility = Windows.Visibility.Collapsed
                    tabLineal.Visibility = Windows.Visibility.Collapsed
                    tabQC.Visibility = Windows.Visibility.Collapsed
                    tabQCRanges.Visibility = Windows.Visibility.Collapsed
                    TabLJ.Visibility = Windows.Visibility.Collapsed
                    tabErrors.Visibility = Windows.Visibility.Visible
                    tabErrors.Focus()
            End Select
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    Private Sub InitializeSections()
        Try
            ' The allowed sections arrive as one pipe-separated string of descriptions, so "A|B"
            ' gives two entries.
            Dim allowedSections() As String = Split(MainWindow.GetVariable("User", "Sections"), "|")
            For Each infoSec As GG_sections In DAO.GetSections("", "")
                ' A section is added only if its description exactly equals an allowed entry; any
                ' other section never reaches cmbSections and so never enters the results filter.
                If allowedSections.Where(Function(s) s = infoSec.SEC_description).Count <> 0 Then
                    cmbSections.Items.Add(infoSec)
                End If
            Next
            cmbSections.DisplayMemberPath = "SEC_description"
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name; the Loaded handler passes the field's
    ''' starting value 0.
    ''' </summary>
    Private Sub InitializeResults(ByVal SEC_id_section As Integer)
        Try
            Dim filter As String = ""
            ' An unset picker gives an empty string from ToString, which VB treats as equal to
            ' Nothing, so exactly one of the four checks assigns the filter. Start dates begin at
            ' 00:00:00 and end dates stop at 23:59:59, so whole days are included, written as
            ' dd/MM/yyyy text.
            If datFrom.SelectedDate.ToString <> Nothing And datTo.SelectedDate.ToString = Nothing Then
                filter = "RES_type='" & currentType & "' AND RES_date >= '" & Format(datFrom.SelectedDate, "dd/MM/yyyy") & " 00:00:00'"
            End If
            If datFrom.SelectedDate.ToString = Nothing And datTo.SelectedDate.ToString <> Nothing Then
                filter = "RES_type='" & currentType & "' AND RES_date <= '" & Format(datTo.SelectedDate, "dd/MM/yyyy") & " 23:59:59'"
            End If
            If datFrom.SelectedDate.ToString <> Nothing And datTo.SelectedDate.ToString <> Nothing Then
                filter = "RES_type='" & currentType & "' AND RES_date BETWEEN '" & Format(datFrom.SelectedDate, "dd/MM/yyyy") & " 00:00:00' AND '" & Format(datTo.SelectedDate, "dd/MM/yyyy") & " 23:59:59'"
            End If
            If datFrom.SelectedDate.ToString = Nothing And datTo.SelectedDate.ToString = Nothing Then
                filter = "RES_type='" & currentType & "'"
            End If
            ' A non-zero id appends one equality clause; 0 builds an OR list. For example,
            ' sections 3 and 5 give " AND ( GG_sections.SEC_id_section=3 OR
            ' GG_sections.SEC_id_section=5 OR ", and the trailing "OR " is later replaced by ")".
            If SEC_id_section <> 0 Then
                filter = filter & " AND  GG_sections.SEC_id_section=" & SEC_id_section
            Else
                filter = filter & " AND ("
                For Each infoSec As Object In cmbSections.Items
                    ' Items are read late-bound as Object; entries with an empty description are
                    ' left out of the OR list.
                    If infoSec.SEC_description <> "" Then
                        filter = filter & " GG_sections.SEC_id_section=" & infoSec.SEC_id_section & " OR "
                    End If
                Next
            End If
            ' If no listed section had a description, nothing follows "AND (", so it is cut off
            ' and replaced by a clause no row meets: the user sees no section's results.
            If Right(filter, 5) = "AND (" Then
                filter = Mid(filter, 1, Len(filter) - 5)
                filter = filter & "AND 1=0"
            End If
            If Right(filter, 3) = "OR " Then
                filter = Mid(filter, 1, Len(filter) - 3)
                filter = filter & ")"
            End If
            ' Rows come newest first, and deviations are computed on this list before binding so
            ' the grid shows the computed values.
            lstResults = New ObservableCollection(Of GG_results)(DAO.GetResults(filter, "RES_date DESC"))
            If currentType = "QC" Then
                CalculateQCDeviation(lstResults)
            End If
            griResults.ItemsSource = lstResults
            ShowTabs()
        Catch ex As Exception
            MainWindow.ExceptionManagement(MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each QC row's RES_deviation is placed in a band by level: level 1 between 0 and 33.3, level
    ''' 2 between 33.3 and 66.6, level 3 between 66.6 and 100. An in-range result sits at the band's
    ''' midpoint. A result outside the limits moves away from the midpoint by its distance past the
    ''' limit, and a value leaving the band is replaced by a fixed value just inside it. Levels
    ''' other than 1 to 3 keep their RES_deviation.
    ''' </summary>
    Private Sub CalculateQCDeviation(ByRef lstQCResults As ObservableCollection(Of GG_results))
        Try
            For Each info As GG_results In lstQCResults
                ' The range test runs first, so a result equal to RES_low or RES_high counts as in
                ' range.
                If info.RES_result >= info.RES_low And info.RES_result <= info.RES_high Then
                    Select Case info.RES_level
                        Case 1
                            info.RES_deviation = 16.65
                        Case 2
                            info.RES_deviation = 49.95
                        Case 3
                            info.RES_deviation = 83.25
                    End Select
                ElseIf info.RES_result < info.RES_low Then
                    Select Case info.RES_level
                        Case 1
                            info.RES_deviation = 16.65 - (info.RES_low - info.RES_result)
                            If info.RES_deviation < 0 Then
                                info.RES_deviation = 1
                            End If
                        Case 2
                            ' With RES_low 90, a result of 80 gives 49.95 − 10 = 39.95, which is
                            ' kept; a result of 60 gives 19.95, below 33.3, so it becomes 34.
                            info.RES_deviation = 49.95 - (info.RES_low - info.RES_result)
                            If info.RES_deviation < 33.3 Then
                                info.RES_deviation = 34
                            End If
                        Case 3
                            info.RES_deviation = 83.25 - (info.RES_low - info.RES_result)
                            If info.RES_deviation < 66.6 Then
                                info.RES_deviation = 68
                            End If
                    End Select
                ElseIf info.RES_result > info.RES_high Then
                    Select Case info.RES_level
                        Case 1
                            ' With RES_high 110, a result of 130 gives 16.65 + 20 = 36.65, above
                            ' 33.3, so it becomes 32.
                            info.RES_deviation = 16.65 + (info.RES_result - info.RES_high)
                            If info.RES_deviation > 33.3 Then
                                info.RES_deviation = 32
                            End If
                        Case 2
                            info.RES_deviation = 49.95 + (info.RES_result - info.RES_high)
                            If info.RES_deviation > 66.6 Then
                                info.RES_deviation = 65
                            End If
                        Case 3
                            info.RES_deviation = 83.25 + (info.RES_result - info.RES_high)
                            If info.RES_deviation > 100 Then
                                info.RES_deviation = 99
                            End If
                    End Select
                End If
            Next
        Catch ex As Exception
            ' An exception here stops the loop, leaving later rows without computed deviations,
            ' but InitializeResults still binds the list.
            MainWindow.ExceptionManagement(MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub

#End Region

End Class
