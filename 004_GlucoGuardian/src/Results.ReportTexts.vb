' Builds the report texts from the Results page's current control state. One function writes a
' header naming the current test, followed by one "label: value" line per filled filter. The other
' joins the statistics button captions into a single line.
Imports GlucoGuardian_DAO

Partial Public Class Results
    Inherits System.Windows.Controls.Page

    ''' <summary>
    ''' Construye una cadena de texto con los filtros activos en la selección representada por los controles
    ''' </summary>
    ''' <returns>String</returns>
    Private Function CrearstrFilter() As String
        Dim strFilter As String = ""
        Dim ex As Exception
        Try
            With Me
                ' Nullable dates with no value give "" from ToString, so only chosen dates are
                ' listed, formatted day/month/year.
                If datFrom.SelectedDate.ToString() <> "" Then strFilter = strFilter & My.Resources.Resource.msg_StartDate & ": " & Format(datFrom.SelectedDate, "dd/MM/yyyy") & vbNewLine
                If datTo.SelectedDate.ToString() <> "" Then strFilter = strFilter & My.Resources.Resource.msg_EndDate & ": " & Format(datTo.SelectedDate, "dd/MM/yyyy") & vbNewLine
                ' The last three characters of the time's text are dropped, so a text ending in
                ' "14:05:00" is shown ending in "14:05".
                If timFrom.SelectedTime.ToString() <> "" Then strFilter = strFilter & My.Resources.Resource.msg_StartHour & ": " & Strings.Left(timFrom.SelectedTime.Value.ToString, Len(timFrom.SelectedTime.Value.ToString) - 3) & vbNewLine
                If timTo.SelectedTime.ToString() <> "" Then strFilter = strFilter & My.Resources.Resource.msg_EndHour & ": " & Strings.Left(timTo.SelectedTime.Value.ToString, Len(timTo.SelectedTime.Value.ToString) - 3) & vbNewLine
                ' Each combo box adds a line only when its text is non-empty, always in this fixed
                ' order, so cleared filters leave no trace in the report.
                If cmbOperators.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Operator & ": " & cmbOperators.Text & vbNewLine
                If cmbAnalyzers.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Analyzer & ": " & cmbAnalyzers.Text & vbNewLine
                If cmbReactive.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Reactive & ": " & cmbReactive.Text & vbNewLine
                If cmbServices.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Service & ": " & cmbServices.Text & vbNewLine
                If cmbPatients.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Patient & ": " & cmbPatients.Text & vbNewLine
                If cmbControl.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Control & ": " & cmbControl.Text & vbNewLine
                If cmbLevel.Text <> "" Then strFilter = strFilter & My.Resources.Resource.msg_Level & ": " & cmbLevel.Text & vbNewLine
            End With
        Catch ex
            ' After an error, the lines built so far are kept and still returned below.
            MainWindow.ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod().Name.ToString(), ex)
        End Try
        ' The test-name lookup runs outside the Try, so its errors reach the caller. It takes the
        ' first row returned for currentTest, and a blank line separates the header from the
        ' filter lines.
        Return My.Resources.Resource.msg_ActiveFilters & " " & DAO.GetTests("TES_id_test=" & currentTest, "")(0).TES_name & vbNewLine & vbNewLine & strFilter
    End Function
    ''' <summary>
    ''' Construye una cadena de texto con las estadísticas logradas para la selección
    ''' </summary>
    ''' <returns>String</returns>
    Private Function RecogerEstadisticas() As String
        Dim strStats As String = ""
        Try
            ' Button captions are joined in order total, average, SD, CV, e.g. "12 | 5.4 | 0.9 |
            ' 16.7%".
            strStats = btnTotal.Content & " | "
            strStats = strStats & btnAverage.Content & " | "
            strStats = strStats & btnSD.Content & " | "
            strStats = strStats & btnCV.Content

        Catch ex As Exception
            MainWindow.ExceptionManagement(System.Reflection.MethodInfo.GetCurrentMethod().Name.ToString(), ex)
        End Try
        ' If an exception occurs, the partially joined text is returned.
        Return strStats
    End Function
End Class
