Imports System.IO

''' <summary>The rules the device jobs rest on: framing, timeouts, the RID check and the log file.</summary>
Public Class CommRulesTests

    <Fact>
    Public Sub BccIsTheTwosComplementOfTheFramedCharacters()
        ' The expected values fit the two's complement of the low byte of the sum of the
        ' characters between STX and ETX. 'A' + 'B' = 65 + 66 = 131, and 256 - 131 = 125, hex 7D.
        ' An empty frame sums to 0 and gives 00.
        Assert.Equal("7D", CalcBcc(CHR_STX & "AB" & CHR_ETX))
        Assert.Equal("00", CalcBcc(CHR_STX & CHR_ETX))
        ' 300 times "z" (122) sums to 36600, past what 16 bits hold; its check byte is 08.
        Assert.Equal("08", CalcBcc(CHR_STX & New String("z"c, 300) & CHR_ETX))
    End Sub

    <Fact>
    Public Sub AFitThroughPointsOfOneXIsRefused()
        Dim coefs(1) As Single
        ' Element 0 of each array is not part of the fit; the points start at index 1. Three equal
        ' x values admit no line, so Gauss returns False. The points (0.2,1), (0.5,2) and (0.8,3)
        ' lie on y = 10/3 x + 1/3, so coefs(0) holds the slope and coefs(1) the intercept.
        Assert.False(Gauss(coefs, 3, 1, {0, 0.5, 0.5, 0.5}, {0R, 1, 2, 3}))
        Assert.True(Gauss(coefs, 3, 1, {0, 0.2, 0.5, 0.8}, {0R, 1, 2, 3}))
        Assert.Equal({10 / 3.0F, 1 / 3.0F}, coefs, New ToleranceComparer(0.0001F))
    End Sub

    <Fact>
    Public Sub AWaitWithNoReplyTimesOut()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Assert.Equal(0, CInt(Comm_DeviceCheck()))
                       Dim rdt As String = "x"
                       Dim started = Now
                       ' Nothing has been written, so FTD2XX has no reply in progress. Its read
                       ' then returns nothing only after the read timeout, and GetReceiveData
                       ' reports a timeout and empties the receive string.
                       Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_TIMEOUT, CType(GetReceiveData(rdt, 300), EnumCOMM_RESPONSE))
                       Assert.Equal("", rdt)
                       ' The range leaves slack around the 300 ms asked for without tying the test
                       ' to exact timing.
                       Assert.InRange((Now - started).TotalMilliseconds, 250, 2000)
                       ' FTD2XX's Open refuses another open while its meter is loaded, so the
                       ' device is closed before the next test.
                       Usb_DeviceClose()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnIdentityReplyOfOtherThanSevenFieldsIsAnInfoError()
        Using meter As New MeterFile()
            ' A comma inside the version adds a field to the identity reply. Get info must then
            ' report the device-info error, stay enabled and show no log count.
            meter("version") = "1.02,beta"
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           Assert.Equal({My.Resources.MSG_ERROR_DEVICEINFO_TITLE}, Titles.ToArray())
                           Assert.True(main.BtnGetInfo.Enabled)
                           Assert.Equal("", main.LblLogFileCount.Text)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ASavedLogReadsBackTheSame()
        Dim shownAdj As String = Nothing
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           MainDeviceTests.PickRow(main, 1)
                           ' The log window is read and closed as soon as it opens, keeping the
                           ' response-time adjustment it shows.
                           OnDialog = Sub(f)
                                          shownAdj = CType(f, FrmLogData).TxtResponseTime.Text
                                          f.Close()
                                      End Sub
                           main.BtnGetLogData.PerformClick()
                       End Using
                   End Sub, DialogResult.Yes, DialogResult.Yes)
        End Using
        Assert.Equal("0.013", shownAdj)
        Dim file As String = Path.Combine(Ui.Folder, "log.csv")
        LogFileInfo.Person = "Tanaka"
        LogFileInfo.Comment = {"first line", "second"}
        ' The header and a copy of the records are kept before the globals are cleared, so the
        ' reload is compared against them.
        Dim saved = LogFileInfo
        Dim records = MeasureData.ToArray()
        WithCommaDecimals(Sub()
                              Save_LogData(file, LogFileInfo, MeasureData)
                              LogFileInfo = Nothing
                              MeasureData = Nothing
                              ' Get_LogData returns 0 and refills LogFileInfo and MeasureData from
                              ' the file.
                              Assert.Equal(0, Get_LogData(file))
                          End Sub)
        Assert.Equal(saved.Person, LogFileInfo.Person)
        Assert.Equal(saved.Comment, LogFileInfo.Comment)
        Assert.Equal(saved.LogFileData.MeasureDateTime, LogFileInfo.LogFileData.MeasureDateTime)
        Assert.Equal(saved.LogFileData.SerialNo, LogFileInfo.LogFileData.SerialNo)
        Assert.Equal(saved.LogFileData.JudgeRange, LogFileInfo.LogFileData.JudgeRange)
        Assert.Equal(0.013F, LogFileInfo.LogFileData.ResponseTimeAdjValue)
        Assert.Equal(saved.LogFileData.Quick_Coefs, LogFileInfo.LogFileData.Quick_Coefs)
        Assert.Equal(saved.LogFileData.Stability_Coefs, LogFileInfo.LogFileData.Stability_Coefs)
        Assert.Equal(records, MeasureData)
    End Sub

End Class
