Imports System.IO
Imports System.Windows.Media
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

    ''' <summary>
    ''' Fills MainWindow.lstRanges from a Test/&lt;TES&gt;_ranges value, "min-max;color|…" as
    ''' Configuration's MountRangesList writes it; each range's id is its index. An empty text gives no ranges.
    ''' </summary>
    Public Sub InitializeRanges(ByVal strRanges As String)
        MainWindow.lstRanges.Clear()
        If strRanges = "" Then Exit Sub
        For Each strRange In Split(strRanges, "|")
            Dim limits() As String = Split(Split(strRange, ";")(0), "-")
            MainWindow.lstRanges.Add(New GG_ranges With {.RAN_id_range = MainWindow.lstRanges.Count,
                                                         .RAN_min = CInt(limits(0)),
                                                         .RAN_max = CInt(limits(1)),
                                                         .RAN_color = Split(strRange, ";")(1)})
        Next
    End Sub

    ''' <summary>A colour written "#AARRGGBB" or "#RRGGBB" (opaque).</summary>
    Public Function HexToRgb(ByVal strHex As String) As Color
        Dim hex As String = strHex.TrimStart("#"c)
        If hex.Length = 6 Then hex = "FF" & hex
        Return Color.FromArgb(Convert.ToByte(hex.Substring(0, 2), 16), Convert.ToByte(hex.Substring(2, 2), 16),
                              Convert.ToByte(hex.Substring(4, 2), 16), Convert.ToByte(hex.Substring(6, 2), 16))
    End Function

    ''' <summary>The user's logo as stored in GG_users.USE_logo, back to an image.</summary>
    Public Function Bytes2Image(ByVal bytes() As Byte) As System.Drawing.Image
        Return System.Drawing.Image.FromStream(New MemoryStream(bytes))
    End Function

    ''' <summary>The user's logo as the bytes GG_users.USE_logo stores (PNG).</summary>
    Public Function Image2Bytes(ByVal img As System.Drawing.Image) As Byte()
        Using ms As New MemoryStream()
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

End Module
