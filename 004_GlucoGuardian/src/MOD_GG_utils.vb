Imports GlucoGuardian.Business.Logic.Objects

''' <summary>Helpers that the pages share.</summary>
Public Module MOD_GG_utils

    ''' <summary>
    ''' Fills MainWindow.lstPeriods from General/Periods, "HH:mm-HH:mm;name|…" as
    ''' Configuration's MountPeriodsList writes it; each period's id is its index.
    ''' </summary>
    Public Sub InitializePeriods(ByVal strPeriods As String)
        MainWindow.lstPeriods.Clear()
        If strPeriods = "" Then Exit Sub
        For Each strPeriod In Split(strPeriods, "|")
            Dim hours() As String = Split(Split(strPeriod, ";")(0), "-")
            MainWindow.lstPeriods.Add(New GG_periods With {.PER_id_period = MainWindow.lstPeriods.Count,
                                                           .PER_start_hour = hours(0),
                                                           .PER_end_hour = hours(1),
                                                           .PER_name = Split(strPeriod, ";")(1)})
        Next
    End Sub

End Module
