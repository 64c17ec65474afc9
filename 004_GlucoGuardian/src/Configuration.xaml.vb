Imports System.Configuration
Imports System.Data
Imports System.Linq
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports GlucoGuardian.Business.Logic.Objects
Imports Telerik.Windows.Controls.GridView
Imports System.IO
Imports System.Windows.Media.Imaging
Imports Image = System.Windows.Controls.Image
Imports GlucoGuardian_DAO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Telerik.Windows.Controls

Partial Public Class Configuration : Inherits Page
    ''' <summary>
    ''' Chooses between insert and update in btnSaveUser_Click. True inserts a new user; the
    ''' double-click on the users grid sets it to False so the user loaded in the form is updated;
    ''' ResetUser sets it back to True after each save or reset.
    ''' </summary>
    Dim isNewUser As Boolean = True
    ''' <summary>
    ''' Runs when the page loads. VerifyUserType comes first so that only the tabs for the logged-in
    ''' user's type are shown. Then each tab's controls are filled from the stored configuration and
    ''' the database. Any exception stops the rest of the loading and is passed to
    ''' MainWindow.ExceptionManagement.
    ''' </summary>
    Private Sub Configuration_Loaded(sender As Object, e As RoutedEventArgs) Handles MyBase.Loaded
        Try
            'Verify if user is administrator
            VerifyUserType()

            'LOAD GENERAL tab
            'Header1
            txtHeader1.Text = MainWindow.GetVariable("General", "Header1")
            'Header2
            txtHeader2.Text = MainWindow.GetVariable("General", "Header2")
            'Logo
            If MainWindow.logedUser.USE_logo IsNot Nothing Then
                ' The stored logo bytes become a System.Drawing image. That image is written as
                ' BMP into a memory stream, and the stream becomes the source of a WPF
                ' BitmapImage, which links the two imaging libraries.
                Dim bitmapImage = New BitmapImage()
                Dim ms As New MemoryStream()
                Dim imageLogo As System.Drawing.Image = Bytes2Image(MainWindow.logedUser.USE_logo)
                bitmapImage.BeginInit()

                imageLogo.Save(ms, ImageFormat.Bmp)
                ' Saving leaves the stream positioned at its end. It must be rewound to 0 before
                ' EndInit reads it, or the read would start past the image data.
                ms.Seek(0, SeekOrigin.Begin)
                bitmapImage.StreamSource = ms
                bitmapImage.EndInit()
                imgLogo.Source = bitmapImage

            End If
            'Colors
            'Low
            Dim lowColor As String = MainWindow.GetVariable("General", "LowColor")
            Dim normalColor = MainWindow.GetVariable("General", "NormalColor")
            Dim highColor = MainWindow.GetVariable("General", "HighColor")

            ' Each stored colour text goes through HexToRgb twice, once for the picker and once
            ' for the preview label beside it, so both show the saved value on load.
            colLow.SelectedColor = MOD_GG_utils.HexToRgb(lowColor)
            lblLowColor.Background = New SolidColorBrush(MOD_GG_utils.HexToRgb(lowColor))
            'Normal
            colNormal.SelectedColor = MOD_GG_utils.HexToRgb(normalColor)
            lblNormalColor.Background = New SolidColorBrush(MOD_GG_utils.HexToRgb(normalColor))
            'High
            colHigh.SelectedColor = MOD_GG_utils.HexToRgb(highColor)
            lblHighColor.Background = New SolidColorBrush(MOD_GG_utils.HexToRgb(highColor))

            'ShowLast days
            txtShowLast.Text = MainWindow.GetVariable("General", "ShowLast")
            'Periods
            Dim sortDes As New Telerik.Windows.Data.SortDescriptor
            ' This sort changes only how the grid shows its rows. MainWindow.lstPeriods keeps its
            ' own order, which matters because each PER_id_period is used as an index into that
            ' list.
            sortDes.Member = "PER_ticks"
            sortDes.SortDirection = System.ComponentModel.ListSortDirection.Ascending
            griPeriods.SortDescriptors.Add(sortDes)
            griPeriods.ItemsSource = MainWindow.lstPeriods

            'LOAD TEST tab

            'Test combobox
            cmbTest.ItemsSource = DAO.GetTests("", "")
            cmbTest.DisplayMemberPath = "TES_name"
            ' Sets the starting test before GetTestRanges runs, because GetTestRanges reads the
            ' test name from cmbTest.Text.
            cmbTest.Text = "GLU"

            'Test ranges
            GetTestRanges()

            'LOAD USER tab
            'load existing user table
            griUsers.ItemsSource = DAO.GetUsers("", "")


            ' The entries are the UserType names as text. VerifyUserType and the log-tab check
            ' compare USE_type against these same strings. The first entry, ADMIN, is preselected.
            cmbType.Items.Clear()
            cmbType.Items.Add(MainWindow.UserType.ADMIN.ToString())
            cmbType.Items.Add(MainWindow.UserType.ENDOCRINE.ToString())
            cmbType.Items.Add(MainWindow.UserType.LAB.ToString())
            cmbType.Items.Add(MainWindow.UserType.MANAGER.ToString())
            cmbType.SelectedIndex = 0

            'Load available sections
            GetAvailableSections()

            'LOAD LOG tab
            'Only Admin has access to log tab
            If MainWindow.logedUser.USE_type = MainWindow.UserType.ADMIN.ToString() Then
                ' The logs start filtered to today. Users of other types never load logs, which
                ' matches the log tab being hidden for them.
                datFrom.SelectedDate = Now
                GetLogs()
            End If
        Catch ex As Exception
            ' Every handler in this page reports failures this way, passing its own method name,
            ' read by reflection, together with the exception.
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        Finally

        End Try
    End Sub

#Region "Generic config"
    ''' <summary>
    ''' Shows tabs according to the user type. ADMIN gets only Users and Logs; ENDOCRINE, LAB and
    ''' MANAGER get only General and Tests. A USE_type that matches none of the four names changes
    ''' nothing, so each tab keeps its current visibility.
    ''' </summary>
    Private Sub VerifyUserType()
        Try
            Select Case MainWindow.logedUser.USE_type
                Case MainWindow.UserType.ADMIN.ToString()
                    tabGeneral.Visibility = Windows.Visibility.Collapsed
                    tabTests.Visibility = Windows.Visibility.Collapsed
                    tabUsers.Visibility = Windows.Visibility.Visible
                    tabLogs.Visibility = Windows.Visibility.Visible
                    tabUsers.IsSelected = True
                Case MainWindow.UserType.ENDOCRINE.ToString()
                    tabGeneral.Visibility = Windows.Visibility.Visible
                    tabTests.Visibility = Windows.Visibility.Visible
                    tabUsers.Visibility = Windows.Visibility.Collapsed
                    tabLogs.Visibility = Windows.Visibility.Collapsed
                    tabGeneral.IsSelected = True
                Case MainWindow.UserType.LAB.ToString()
                    tabGeneral.Visibility = Windows.Visibility.Visible
                    tabTests.Visibility = Windows.Visibility.Visible
                    tabUsers.Visibility = Windows.Visibility.Collapsed
                    tabLogs.Visibility = Windows.Visibility.Collapsed
                    tabGeneral.IsSelected = True
                Case MainWindow.UserType.MANAGER.ToString()
                    tabGeneral.Visibility = Windows.Visibility.Visible
                    tabTests.Visibility = Windows.Visibility.Visible
                    tabUsers.Visibility = Windows.Visibility.Collapsed
                    tabLogs.Visibility = Windows.Visibility.Collapsed
                    tabGeneral.IsSelected = True
            End Select
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        Finally

        End Try
    End Sub

    Private Sub RefreshUserConfig()
        ' Reloads the logged-in user's configuration rows into MainWindow.userConfig. Every
        ' handler that writes to GG_configuration calls this afterwards, so the in-memory copy
        ' matches what was just stored.
        MainWindow.userConfig = DAO.GetConfigurations("GG_configuration.USE_id_user =" & MainWindow.logedUser.USE_id_user, "")
    End Sub

    'Escape a text value for use inside a SQL string literal
    Private Shared Function SqlText(ByVal value As String) As String
        ' Doubles each single quote, so it's becomes it''s. The value then stays one literal when
        ' placed between quotes in the SQL strings built below.
        Return Replace(value, "'", "''")
    End Function
#End Region

#Region "General tab"
    'Save new logo to database
    Private Sub imgLogo_MouseDown(sender As Object, e As MouseButtonEventArgs) Handles imgLogo.MouseDown
        ' Lets the user pick an image file, shows it at once, then stores it as the user's logo.
        ' If the dialog is cancelled, nothing changes.
        Try


            ' Configure open file dialog box 
            Dim ofd As New Microsoft.Win32.OpenFileDialog()
            ofd.FileName = "" ' Default file name

            ' Show open file dialog box 
            Dim result As Boolean = ofd.ShowDialog()

            ' Process open file dialog box results 
            If result = True Then
                Dim fileName = ofd.FileName

                ' Create source 
                Dim bitmapImage = New BitmapImage()
                ' BitmapImage.UriSource must be in a BeginInit/EndInit block 
                bitmapImage.BeginInit()
                bitmapImage.UriSource = New Uri(fileName, UriKind.Absolute)
                bitmapImage.EndInit()
                imgLogo.Source = bitmapImage

                Dim ms As New MemoryStream
                Dim imageLogo As New BmpBitmapEncoder
                ' The picked file is read again through a BMP encoder, using the URI of the image
                ' source. The stored bytes therefore come from a BMP re-encoding, whatever format
                ' the original file had.
                imageLogo.Frames.Add(BitmapFrame.Create(New Uri(imgLogo.Source.ToString, UriKind.RelativeOrAbsolute)))
                imageLogo.Save(ms)
                ms.Position = 0
                ' The stream is rewound before loading, because Image2Bytes is given a
                ' System.Drawing image built from the BMP bytes just written.
                Dim img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)

                'Save to database
                MainWindow.logedUser.USE_logo = Image2Bytes(img)
                ' The bytes are put on logedUser first, because InsertUserLogo receives the whole
                ' user object.
                DAO.InsertUserLogo(MainWindow.logedUser)
                MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "User logo changed")
            End If

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        Finally

        End Try
    End Sub

    Private Sub txtHeader1_LostFocus(sender As Object, e As RoutedEventArgs) Handles txtHeader1.LostFocus
        Try
            'Save header to database
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" & SqlText(txtHeader1.Text) & "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='Header1'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Header1 changed to " & txtHeader1.Text)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub txtHeader2_LostFocus(sender As Object, e As RoutedEventArgs) Handles txtHeader2.LostFocus
        Try
            'Save header to database
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" & SqlText(txtHeader2.Text) & "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='Header2'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Header2 changed to " & txtHeader2.Text)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'Save low color to database
    Private Sub colLow_SelectedColorChanged(sender As Object, e As EventArgs) Handles colLow.SelectedColorChanged
        Try
            ' The label is repainted before the database write, so the preview changes even if the
            ' write then fails.
            lblLowColor.Background = New SolidColorBrush(colLow.SelectedColor)
            ' WPF Color.ToString gives text such as #FF00FF00, with alpha first and then red,
            ' green and blue. That form is what LowColor stores, and it contains no quote, so it
            ' is written without SqlText.
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + colLow.SelectedColor.ToString + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='LowColor'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Low color changed to " & colLow.SelectedColor.ToString)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub


    'Save high color to database
    Private Sub colHigh_SelectedColorChanged(sender As Object, e As EventArgs) Handles colHigh.SelectedColorChanged
        Try
            lblHighColor.Background = New SolidColorBrush(colHigh.SelectedColor)
            ' Same steps as the low colour, for the HighColor row.
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + colHigh.SelectedColor.ToString + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='HighColor'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "High color changed to " & colHigh.SelectedColor.ToString)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'save normal color to database
    Private Sub colNormal_SelectedColorChanged(sender As Object, e As EventArgs) Handles colNormal.SelectedColorChanged
        Try
            lblNormalColor.Background = New SolidColorBrush(colNormal.SelectedColor)
            ' Same steps as the low colour, for the NormalColor row.
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + colNormal.SelectedColor.ToString + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='NormalColor'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Normal color changed to " & colNormal.SelectedColor.ToString)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'Validate numeric entry
    Private Sub txtShowLast_KeyDown(sender As Object, e As KeyEventArgs) Handles txtShowLast.KeyDown
        Try
            ' Only the top-row digit keys and the number-pad digits get through. Every other key,
            ' including Backspace, Delete, Tab and the arrow keys, is marked handled and so does
            ' not reach the box.
            If (e.Key >= Key.D0 And e.Key <= Key.D9) Or (e.Key >= Key.NumPad0 And e.Key <= Key.NumPad9) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'save max lines to database
    Private Sub txtShowLast_LostFocus(sender As Object, e As RoutedEventArgs) Handles txtShowLast.LostFocus
        Try
            ' Stored as the typed text. The key filter limits typing to digits, but the box can
            ' still be empty when focus leaves, and then an empty value is stored.
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(txtShowLast.Text) + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='ShowLast'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Show last days changed to " & txtShowLast.Text)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

#Region "PERIODS"
    'Save period to database
    Private Sub griPeriods_RowEditEnded(sender As Object, e As Telerik.Windows.Controls.GridViewRowEditEndedEventArgs) Handles griPeriods.RowEditEnded
        ' The edited row is read from SelectedItem, so this relies on the edited row being the
        ' selected one.
        Dim startHour As String = ""
        Dim perId As Integer = 0
        Try
            startHour = CType(griPeriods.SelectedItem, GG_periods).PER_start_hour
            perId = CType(griPeriods.SelectedItem, GG_periods).PER_id_period

            ' PER_id_period doubles as the item's index in MainWindow.lstPeriods. This check keeps
            ' ModifyPeriod from indexing past the end of the list.
            If perId < MainWindow.lstPeriods.Count Then
                ' Mid keeps the first five characters, so 08:30:00 becomes 08:30. UpdatePeriods
                ' runs even when ModifyPeriod rejects a duplicate; in that case it rewrites the
                ' list as it already is.
                ModifyPeriod(perId, Mid(startHour, 1, 5))
                UpdatePeriods()
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    'Save period when selected time is changed
    Private Sub RadTimePicker_SelectedTimeChanged(sender As Object, e As System.EventArgs)
        ' This handler has no Handles clause. It finds its row through the time picker's
        ' DataContext, so it acts on the row that hosts the picker, not on SelectedItem.
        Dim startHour As String = ""
        Dim perId As Integer = 0
        Try
            ' Time text such as 08:30:00 is cut down to 08:30 before it is used as a start hour.
            startHour = CType(sender, Telerik.Windows.Controls.RadTimePicker).SelectedTime.ToString
            perId = CType(CType(sender, Telerik.Windows.Controls.RadTimePicker).DataContext, GG_periods).PER_id_period

            If perId < MainWindow.lstPeriods.Count Then
                ModifyPeriod(perId, Mid(startHour, 1, 5))
                UpdatePeriods()
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one period's start hour and recomputes every end hour so the periods chain around the
    ''' day. Each period ends where the next later start begins, and the latest period ends at the
    ''' earliest start.
    ''' </summary>
    Public Sub ModifyPeriod(ByVal perId As Integer, ByVal perHour As String)
        Try
            ' Rejects a start hour that another period already uses. With no wildcard characters
            ' in the pattern (digits and a colon only), Like works as an exact text match. On
            ' rejection the grid is rebound and the method leaves without touching any end hour.
            Dim itemsCount As Integer = MainWindow.lstPeriods.Where(Function(p) (p.PER_start_hour Like perHour) And (p.PER_id_period <> perId)).Count
            If itemsCount > 0 Then
                MainWindow.ShowMessage(My.Resources.Resource.msg_PeriodExists)
                griPeriods.Rebind()
                Exit Sub
            End If

            MainWindow.lstPeriods(perId).PER_start_hour = Mid(perHour, 1, 5)
            'update the end_hour of intervals
            Dim selectedPeriods = From periods As GG_periods In MainWindow.lstPeriods Order By periods.PER_start_hour Descending
            Dim plastId As Integer = selectedPeriods(0).PER_id_period
            Dim lastHour As String = selectedPeriods(0).PER_start_hour
            Dim periodItem As GG_periods
            For Each periodItem In selectedPeriods
                ' VB treats Nothing as equal to "". So when the previous period in this loop has
                ' an empty start hour, the current period keeps its old end hour.
                If Not lastHour = "" Then
                    MainWindow.lstPeriods(periodItem.PER_id_period).PER_end_hour = lastHour
                End If
                lastHour = periodItem.PER_start_hour
            Next
            ' Closes the cycle: the latest-starting period gets the earliest start as its end
            ' (06:00 in the example), so that period runs past midnight.
            MainWindow.lstPeriods(plastId).PER_end_hour = lastHour
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the whole period list as one Periods text row for the logged-in user, then
    ''' refreshes the in-memory configuration and logs the new text. Adding, removing and editing
    ''' periods all save through here.
    ''' </summary>
    Public Sub UpdatePeriods()
        Try
            'mount string of lstPeriods
            Dim strPeriods As String = MountPeriodsList()
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(strPeriods) + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='General' AND CFG_variable='Periods'")
            RefreshUserConfig()
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Periods changed to " & strPeriods)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds start-end;name for each period in ascending start order, each entry followed by |.
    ''' The final Mid then cuts the trailing |, giving for example
    ''' 06:00-12:00;Morning|12:00-06:00;Night.
    ''' </summary>
    Private Function MountPeriodsList() As String
        Dim strPeriods As String = ""
        Try
            Dim selectedPeriods = From periods As GG_periods In MainWindow.lstPeriods Select periods Order By periods.PER_start_hour
            Dim periodItem As GG_periods
            For Each periodItem In selectedPeriods
                strPeriods = strPeriods & periodItem.PER_start_hour & "-" & periodItem.PER_end_hour & ";" & periodItem.PER_name & "|"
            Next
            strPeriods = Mid(strPeriods, 1, Len(strPeriods) - 1)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
        Return strPeriods
    End Function

    ''' <summary>
    ''' Removal relies on each PER_id_period matching its list position. The guard needs a selected
    ''' row and keeps at least one period.
    ''' </summary>
    Private Sub btnRemovePeriod_Click(sender As Object, e As RoutedEventArgs) Handles btnRemovePeriod.Click
        Try
            'Exit if no period exists
            If MainWindow.lstPeriods.Count = 1 Or griPeriods.SelectedItem Is Nothing Then
                Exit Sub
            End If

            Dim delPeriod As Integer = 0
            delPeriod = CType(griPeriods.SelectedItem, GG_periods).PER_id_period
            ' RemoveAt uses the id as the position. The loop below then renumbers the remaining
            ' periods from 0, so removing id 1 from ids 0, 1 and 2 turns the old id 2 into id 1.
            MainWindow.lstPeriods.RemoveAt(delPeriod)
            griPeriods.ItemsSource = MainWindow.lstPeriods

            'Recount periods id
            Dim cont As Integer = 0
            Dim perItem As GG_periods
            For Each perItem In MainWindow.lstPeriods
                perItem.PER_id_period = cont
                cont = cont + 1
            Next
            'update table
            UpdatePeriods()
            griPeriods.Rebind()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub btnAddPeriod_Click(sender As Object, e As RoutedEventArgs) Handles btnAddPeriod.Click
        Try
            ' Limits the list to eight periods.
            If MainWindow.lstPeriods.Count = 8 Then
                MainWindow.ShowMessage(My.Resources.Resource.msg_PeriodsMax)
                Exit Sub
            End If
            Dim newPeriod As New GG_periods
            ' The new period takes id Count, which is the next free index, and has no hours yet.
            ' It is saved straight away, so the stored Periods text holds an entry with empty
            ' hours and name until a time is picked.
            newPeriod.PER_id_period = MainWindow.lstPeriods.Count
            newPeriod.PER_start_hour = Nothing
            newPeriod.PER_end_hour = Nothing
            MainWindow.lstPeriods.Add(newPeriod)
            'Save new periods to database
            UpdatePeriods()
            griPeriods.Rebind()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
#End Region

#End Region

#Region "Tests tab"
    ''' <summary>
    ''' Loads the chosen test's three stored values, named after the test; for GLU they are GLU_min,
    ''' GLU_max and GLU_ranges. The ranges text goes to InitializeRanges, and then the grid is bound
    ''' to MainWindow.lstRanges.
    ''' </summary>
    Private Sub GetTestRanges()
        Dim testName As String = cmbTest.Text
        Try
            'Load test variables
            txtMin.Text = MainWindow.GetVariable("Test", testName & "_min")
            txtMax.Text = MainWindow.GetVariable("Test", testName & "_max")
            InitializeRanges(MainWindow.GetVariable("Test", testName & "_ranges"))
            griRanges.ItemsSource = MainWindow.lstRanges
            ' Rebind redraws the grid even when this same list was already its source.
            griRanges.Rebind()

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub cmbTest_DropDownClosed(sender As Object, e As EventArgs) Handles cmbTest.DropDownClosed
        Try
            'Get test ranges of the selected test
            GetTestRanges()

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub griRanges_RowEditEnded(sender As Object, e As Telerik.Windows.Controls.GridViewRowEditEndedEventArgs) Handles griRanges.RowEditEnded
        Dim ranId As Integer = 0
        Dim ranMin As String = ""
        Try
            ' Works like the period edit handler. The row comes from SelectedItem, RAN_id_range is
            ' the index into MainWindow.lstRanges, and the bounds are recomputed and then saved.
            ranId = CType(griRanges.SelectedItem, GG_ranges).RAN_id_range
            ranMin = CType(griRanges.SelectedItem, GG_ranges).RAN_min
            If ranId < MainWindow.lstRanges.Count Then
                ModifyRange(ranId, ranMin)
                UpdateRanges()
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; its row comes from the colour picker's DataContext. Only
    ''' the colour changes here, so the bounds need no recalculation before UpdateRanges saves.
    ''' </summary>
    Private Sub RadColorPicker_SelectedColorChanged(sender As Object, e As EventArgs)
        Dim ranColor As String = ""
        Dim ranId As Integer = 0
        Try
            ranColor = CType(sender, Telerik.Windows.Controls.RadColorPicker).SelectedColor.ToString
            ranId = CType(CType(sender, Telerik.Windows.Controls.RadColorPicker).DataContext, GG_ranges).RAN_id_range
            If ranId < MainWindow.lstRanges.Count Then
                MainWindow.lstRanges(ranId).RAN_color = ranColor
                UpdateRanges()
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds min-max;color for each range in ascending order of minimum, each entry followed by |.
    ''' The final Mid cuts the trailing |, giving for example 0-70;#FF00FF00|70-180;#FFFFFF00.
    ''' </summary>
    Private Function MountRangesList() As String
        Dim strRanges As String = ""
        Try
            Dim selectedRanges = From r As GG_ranges In MainWindow.lstRanges Select r Order By r.RAN_min
            Dim rItem As GG_ranges
            For Each rItem In selectedRanges
                strRanges = strRanges & rItem.RAN_min & "-" & rItem.RAN_max & ";" & rItem.RAN_color & "|"
            Next
            strRanges = Mid(strRanges, 1, Len(strRanges) - 1)
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
        Return strRanges
    End Function

    ''' <summary>
    ''' Writes three rows named after the test in cmbTest.Text: the ranges text, the min box and the
    ''' max box. The combo box must therefore still show the test whose ranges are in
    ''' MainWindow.lstRanges. Each value is also logged.
    ''' </summary>
    Public Sub UpdateRanges()
        Try
            'mount string of lstRanges
            Dim strRanges As String = MountRangesList()
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(strRanges) + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='Test' AND CFG_variable='" & SqlText(cmbTest.Text) & "_ranges'")
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(txtMin.Text) + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='Test' AND CFG_variable='" & SqlText(cmbTest.Text) & "_min'")
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(txtMax.Text) + "' WHERE USE_id_user= " & MainWindow.logedUser.USE_id_user & " AND CFG_section='Test' AND CFG_variable='" & SqlText(cmbTest.Text) & "_max'")
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Test ranges for test " & cmbTest.Text & " changed to " & strRanges)
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Test min for test " & cmbTest.Text & " changed to " & txtMin.Text)
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Test max for test " & cmbTest.Text & " changed to " & txtMax.Text)

            RefreshUserConfig()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one range's minimum and rebuilds every maximum so that each range ends at the next
    ''' higher minimum. For the three known tests, the highest range gets a fixed ceiling.
    ''' </summary>
    Public Sub ModifyRange(ByVal ranId As Integer, ByVal ranMin As String)
        Try
            ' Rejects a minimum that another range already uses. In that case the grid is rebound
            ' and no bound is changed.
            Dim itemsCount As Integer = MainWindow.lstRanges.Where(Function(r) r.RAN_min = ranMin And r.RAN_id_range <> ranId).Count
            If itemsCount > 0 Then
                MainWindow.ShowMessage(My.Resources.Resource.msg_RangeExists)
                griRanges.Rebind()
                Exit Sub
            End If

            MainWindow.lstRanges(ranId).RAN_min = ranMin
            'update the previous RAN_max
            Dim selectedRanges = From r As GG_ranges In MainWindow.lstRanges Order By r.RAN_min Descending
            Dim plastId As Integer = selectedRanges(0).RAN_id_range
            Dim lastMin As Single = selectedRanges(0).RAN_min
            Dim rItem As GG_ranges
            For Each rItem In selectedRanges
                ' A previous minimum of 0 is not passed on, so a range that follows a 0-minimum
                ' range in this descending loop keeps its old maximum. New ranges start with a
                ' minimum of 0.
                If lastMin <> 0 Then
                    MainWindow.lstRanges(rItem.RAN_id_range).RAN_max = lastMin
                End If
                lastMin = rItem.RAN_min
            Next
            ' For any other test name, the highest range keeps the maximum the loop gave it, which
            ' equals its own minimum.
            Select Case cmbTest.Text
                Case "GLU"
                    MainWindow.lstRanges(plastId).RAN_max = 600
                Case "KET"
                    MainWindow.lstRanges(plastId).RAN_max = 12
                Case "HB"
                    MainWindow.lstRanges(plastId).RAN_max = 100
            End Select
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub btnAddRange_Click(sender As Object, e As RoutedEventArgs) Handles btnAddRange.Click
        Try
            ' Limits the list to eight ranges. A new range takes id Count, has zero bounds and the
            ' default colour text, and is saved straight away.
            If MainWindow.lstRanges.Count = 8 Then
                MainWindow.ShowMessage(My.Resources.Resource.msg_RangesMax)
                Exit Sub
            End If

            Dim newRange As New GG_ranges
            newRange.RAN_id_range = MainWindow.lstRanges.Count
            newRange.RAN_min = 0
            newRange.RAN_max = 0
            newRange.RAN_color = "#00000000"
            MainWindow.lstRanges.Add(newRange)
            'Save new range to database
            UpdateRanges()
            griRanges.Rebind()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub btnRemoveRange_Click(sender As Object, e As RoutedEventArgs) Handles btnRemoveRange.Click
        Try
            'Exit if no range exists
            If MainWindow.lstRanges.Count = 1 Or griRanges.SelectedItem Is Nothing Then
                Exit Sub
            End If

            Dim delRange As Integer = 0
            delRange = CType(griRanges.SelectedItem, GG_ranges).RAN_id_range
            MainWindow.lstRanges.RemoveAt(delRange)
            griRanges.ItemsSource = MainWindow.lstRanges
            'Recount ranges id
            Dim cont As Integer = 0
            Dim ranItem As GG_ranges
            For Each ranItem In MainWindow.lstRanges
                ranItem.RAN_id_range = cont
                cont = cont + 1
            Next
            'update table
            UpdateRanges()
            griRanges.Rebind()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub txtMin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMin.KeyDown
        Try
            ' Same digit-only filter as txtShowLast. The min and max values are written to the
            ' database by UpdateRanges.
            If (e.Key >= Key.D0 And e.Key <= Key.D9) Or (e.Key >= Key.NumPad0 And e.Key <= Key.NumPad9) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
    Private Sub txtMax_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMax.KeyDown
        Try
            If (e.Key >= Key.D0 And e.Key <= Key.D9) Or (e.Key >= Key.NumPad0 And e.Key <= Key.NumPad9) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
#End Region

#Region "Users tab"
    ''' <summary>
    ''' Fills the section list for a new user. Every section from GetSections is added with its name
    ''' right-trimmed and its Visible flag off, and the first item is selected. btnSaveUser_Click
    ''' later collects the names whose Visible flag is on.
    ''' </summary>
    Private Sub GetAvailableSections()
        Try
            cmbSections.Items.Clear()
            Dim section As GG_sections
            Dim sItem As SectionItem
            For Each section In DAO.GetSections("", "")
                sItem = New SectionItem
                sItem.Visible = False
                sItem.Name = RTrim(section.SEC_description)
                cmbSections.Items.Add(sItem)
            Next
            cmbSections.SelectedIndex = 0
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected user into the form and switches Save to update mode. The stored password
    ''' fills both password boxes, so VerifyErrors accepts the form without retyping.
    ''' </summary>
    Private Sub griUsers_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles griUsers.MouseDoubleClick
        Try
            'modifying is true
            isNewUser = False
            Dim selectedUser As New GG_users
            'get the value of the selected item in users table
            selectedUser = griUsers.SelectedItem
            txtUserID.Text = selectedUser.USE_id_user
            txtName.Text = selectedUser.USE_name
            txtLogin.Text = selectedUser.USE_login
            txtPassword.Password = selectedUser.USE_password
            txtConfirm.Password = selectedUser.USE_password
            cmbType.Text = selectedUser.USE_type
            If selectedUser.USE_active = 0 Then
                chkActive.IsChecked = False
            Else
                chkActive.IsChecked = True
            End If

            'Update available sections: the selected user's
            cmbSections.Items.Clear()
            ' The user's User/Sections row holds names, each followed by |, so Results|Reports|
            ' splits into Results, Reports and an empty last entry. If no row exists,
            ' FirstOrDefault gives Nothing and Split returns one empty entry, so no section is
            ' marked.
            Dim sections() As String = Split((From cfg In DAO.GetConfigurations("", "")
                                              Where cfg.USE_id_user = selectedUser.USE_id_user And cfg.CFG_section = "User" And cfg.CFG_variable = "Sections"
                                              Select cfg.CFG_value).FirstOrDefault(), "|")
            ' A section is marked when its trimmed description equals one of the split names.
            ' Unlike GetAvailableSections, sections with an empty name are left out here.
            For Each section In DAO.GetSections("", "")
                Dim sItem As New SectionItem
                Dim itemName As String = RTrim(section.SEC_description)
                Dim visible = False
                For Each vsection In sections
                    If vsection = itemName Then
                        visible = True
                    End If
                Next
                If visible Then
                    sItem.Visible = True
                Else
                    sItem.Visible = False
                End If
                sItem.Name = RTrim(section.SEC_description)
                If Not sItem.Name = "" Then
                    cmbSections.Items.Add(sItem)
                End If
            Next
            cmbSections.SelectedIndex = 0

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every problem at once, one message per line, and an empty result means the form
    ''' passed. The password check fails when either box is empty or when the two boxes differ.
    ''' </summary>
    Private Function VerifyErrors() As String
        Dim errorStr As String = ""
        Try
            'Verify if these values are null in the config dialog
            If txtName.Text = "" Then
                errorStr = errorStr & My.Resources.Resource.msg_NameError & vbCrLf
            End If
            If txtLogin.Text = "" Then
                errorStr = errorStr & My.Resources.Resource.msg_LoginError & vbCrLf
            End If
            If txtPassword.Password = "" Or txtConfirm.Password = "" Or Not txtPassword.Password = txtConfirm.Password Then
                errorStr = errorStr & My.Resources.Resource.msg_PasswordError & vbCrLf
            End If

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
        Return errorStr
    End Function

    ''' <summary>
    ''' Returns the form to new-user mode. The type goes back to ADMIN, the user is set inactive,
    ''' and the section list is rebuilt with nothing marked.
    ''' </summary>
    Private Sub ResetUser()
        Try
            isNewUser = True
            txtUserID.Text = ""
            txtName.Text = ""
            txtLogin.Text = ""
            txtPassword.Password = ""
            txtConfirm.Password = ""
            cmbType.Text = MainWindow.UserType.ADMIN.ToString
            chkActive.IsChecked = False
            GetAvailableSections()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub btnResetFields_Click(sender As Object, e As RoutedEventArgs) Handles btnResetFields.Click
        Try
            ResetUser()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    ''' <summary>
    ''' VerifyErrors runs before the Try block. The steps are: validate, update or insert the user,
    ''' store the marked sections, refresh the grid, log, then reset the form.
    ''' </summary>
    Private Sub btnSaveUser_Click(sender As Object, e As RoutedEventArgs) Handles btnSaveUser.Click
        Dim err As String = VerifyErrors()
        Try
            Dim active As Long = 1
            'First, verify if some field is null
            If Not err = "" Then
                MainWindow.ShowMessage(err)
                Exit Sub
            End If
            'Verify if user is going to be active or inactive
            If chkActive.IsChecked = True Then
                active = 1
            Else
                active = 0
            End If
            Dim userId As Long
            If isNewUser = False Then
                'updating user
                DAO.ExecuteSQL("UPDATE GG_users SET USE_name='" & SqlText(txtName.Text) & "',USE_login='" & SqlText(txtLogin.Text) & "',USE_password='" & SqlText(txtPassword.Password) & "',USE_type='" & SqlText(cmbType.Text) & "',USE_active=" & active & " WHERE USE_id_user=" & Val(txtUserID.Text))
                MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Updated user: " & txtLogin.Text)

            ElseIf isNewUser = True Then
                'new user
                'the user id_user to be saved is the one the database gives the new row
                userId = DAO.GetSQL("INSERT INTO GG_users (USE_name,USE_login,USE_password,USE_type,USE_active) VALUES('" & SqlText(txtName.Text) & "','" & SqlText(txtLogin.Text) & "','" & SqlText(txtPassword.Password) & "','" & SqlText(cmbType.Text) & "'," & active & ")" & ";SELECT SCOPE_IDENTITY()")
                txtUserID.Text = userId

                ' The new user gets a copy of every configuration row of user id 1, with the same
                ' section, variable and value. The copy also creates the user's User/Sections row,
                ' which the UPDATE below depends on, because an UPDATE changes nothing when no row
                ' matches.
                For Each conf In DAO.GetConfigurations("GG_configuration.USE_id_user=1", "")
                    DAO.ExecuteSQL("INSERT INTO GG_configuration(USE_id_user,CFG_section,CFG_variable,CFG_value) VALUES(" & userId & ",'" & SqlText(conf.CFG_section) & "','" & SqlText(conf.CFG_variable) & "','" & SqlText(conf.CFG_value) & "')")
                Next
                MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Added new user: " & txtLogin.Text)
            End If

            'Update sections available for this user
            Dim availSections As String = ""
            ' Collects the names of marked sections, each followed by |, such as Results|Reports|.
            ' This is the form the double-click handler splits.
            For Each section In cmbSections.Items
                Dim sItem As New SectionItem
                sItem = section
                If sItem.Visible Then
                    availSections = availSections & sItem.Name & "|"
                End If
            Next
            ' txtUserID holds the user's id on both paths, either filled by the double-click or
            ' set from the new identity, so one UPDATE serves both.
            DAO.ExecuteSQL("UPDATE GG_configuration SET CFG_value='" + SqlText(availSections) + "' WHERE USE_id_user= " & Val(txtUserID.Text) & " AND CFG_section='User' AND CFG_variable='Sections'")
            'Update users table
            griUsers.ItemsSource = DAO.GetUsers("", "")
            MainWindow.SaveLog(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, "Updated user sections: " & availSections)
            'reset form
            ResetUser()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

#End Region

#Region "Logs Tab"
    Private Sub GetLogs()
        Try
            ' The filter spans 00:00:00 to 23:59:59 of the chosen date, written as dd/MM/yyyy
            ' text. The database must read that text in day-month-year order for the range to
            ' cover that day.
            griLogs.ItemsSource = DAO.GetLogs("LOG_date BETWEEN '" & Format(datFrom.SelectedDate, "dd/MM/yyyy") & " 00:00:00' AND '" & Format(datFrom.SelectedDate, "dd/MM/yyyy") & " 23:59:59'", "")
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub datFrom_DropDownClosed(sender As Object, e As RoutedEventArgs) Handles datFrom.DropDownClosed
        Try
            ' Reloads the logs as soon as a date has been picked.
            GetLogs()
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub

    Private Sub griLogs_DataLoaded(sender As Object, e As EventArgs) Handles griLogs.DataLoaded
        Try
            'Update total logs label
            lblTotalLogs.Content = My.Resources.Resource.msg_Total & "= " & griLogs.Items.Count
        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod().Name.ToString, ex)
        End Try
    End Sub
#End Region

End Class
