Imports System.IO

''' <summary>The main window's device jobs against the meter stand-in.</summary>
Public Class MainDeviceTests

    ''' <summary>
    ''' Each expected value comes from the sample memory file that MeterFile copies, so changing
    ''' that file changes these numbers; the calibration menu item is expected to be enabled once
    ''' the read succeeds.
    ''' </summary>
    <Fact>
    Public Sub GetInfoShowsTheMeterAndItsLogs()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           Assert.Equal("V1.02", main.LblVersion.Text)
                           Assert.Equal("3", main.LblLogFileCount.Text)
                           Assert.Equal("0.0020", main.LblJudgeRange.Text)
                           Assert.Equal(3, main.DgvLogFile.Rows.Count)
                           ' The DataGridView indexer takes the column first, so this is the
                           ' second column of the third log row; Trim on the next check lets the
                           ' shown value carry padding.
                           Assert.Equal("2025/03/03 08:00:00", main.DgvLogFile(1, 2).Value)
                           Assert.Equal("0.33", main.DgvLogFile(3, 1).Value.ToString().Trim())
                           Assert.True(main.ToolStripMenuItem_AwCal.Enabled)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GetInfoRefusesAnotherModel()
        Using meter As New MeterFile()
            ' A different model in the meter's memory makes the read fail; with no answers queued,
            ' the error box is answered OK and the version label must stay empty.
            meter("model") = "AW3-01"
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           Assert.Contains(My.Resources.MSG_ERROR_DEVICEINFO_TITLE, Titles)
                           Assert.Equal("", main.LblVersion.Text)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SetClockShowsThePcTime()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           main.BtnSetClock.PerformClick()
                           Dim clock = Date.ParseExact(main.LblClock.Text, My.Resources.CLOCK_DATETIME_FORMAT, Nothing)
                           ' The label is parsed with the program's own clock format, and the
                           ' shown time may be up to 5 seconds behind or 2 seconds ahead of the PC
                           ' clock.
                           Assert.InRange((Now - clock).TotalSeconds, -2, 5)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EraseLogsAsksThenEmptiesTheList()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           main.BtnLogErase.PerformClick()
                           ' The single Yes answers the erase query; the finish box that follows
                           ' finds the queue empty and gets OK, and Take(2) checks that they came
                           ' in that order.
                           Assert.Equal({My.Resources.MSG_QUERY_LOGFILEERASE_TITLE, My.Resources.MSG_FINISH_LOGFILEERASE_TITLE}, Titles.Take(2))
                           Assert.Equal("0", main.LblLogFileCount.Text)
                           Assert.Equal(0, main.DgvLogFile.Rows.Count)
                       End Using
                   End Sub, DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>
    ''' Setting CurrentCell raises no CellClick, so the form's non-public click handler is found by
    ''' name and called with event arguments for column 0; if that handler is renamed, GetMethod
    ''' returns Nothing and the call throws.
    ''' </summary>
    Friend Shared Sub PickRow(main As FrmMain, row As Integer)
        main.DgvLogFile.CurrentCell = main.DgvLogFile(0, row)
        GetType(FrmMain).GetMethod("DgvLogFile_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(main, {main.DgvLogFile, New DataGridViewCellEventArgs(0, row)})
    End Sub

    <Fact>
    Public Sub GetLogDataShowsEveryRecordOnTheLogDataScreen()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           PickRow(main, 0)
                           Dim shown As FrmLogData = Nothing
                           Dim rows As New List(Of String)
                           ' The log data screen is modal, so Ui hands it here after it shows; its
                           ' rows are read as formatted text and then it is closed, which ends the
                           ' modal loop and lets the click return.
                           OnDialog = Sub(f)
                                          shown = CType(f, FrmLogData)
                                          For Each r As DataGridViewRow In shown.DgvMeasureData.Rows
                                              rows.Add(String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue)))
                                          Next
                                          shown.Close()
                                      End Sub
                           main.BtnGetLogData.PerformClick()
                           Assert.Equal("001234", shown.TxtSerialNo.Text)
                           Assert.Equal(4, rows.Count)
                           ' The third row must read as the grid displays it: the record number
                           ' first, then the date in month/day/year form, then its values.
                           Assert.Equal("3 02/14/2025 09:30:20 25.2 0.753 24.9 75.3", rows(2))
                           ' Yes, the only queued answer, goes to the first message box shown; the
                           ' data-not-saved query is expected among the titles.
                           Assert.Contains(My.Resources.MSG_QUERY_DATANOTSAVE_TITLE, Titles)
                       End Using
                   End Sub, DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub ASecondClickStopsALongDownload()
        Using meter As New MeterFile()
            ' Three thousand records after one header make the transfer long enough for the second
            ' click to arrive while it is still running.
            meter("logfile1") = "20250214093000,1,1,5,0.002,1" & String.Concat(Enumerable.Repeat(",0.751,25.1,24.9,75.1", 3000))
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.BtnGetInfo.PerformClick()
                           PickRow(main, 0)
                           Dim shown As Boolean
                           OnDialog = Sub(f) shown = True
                           ' A WinForms timer ticks on this thread, so it fires only while the
                           ' download keeps pumping messages; 800 ms falls inside the 0.5 to 4
                           ' second window asserted below.
                           Dim clicker As New Windows.Forms.Timer With {.Interval = 800}
                           AddHandler clicker.Tick, Sub()
                                                     ' Stopping the timer first keeps this to a single
                                                     ' extra click.
                                                     clicker.Stop()
                                                     main.BtnGetLogData.PerformClick()
                                                 End Sub
                           clicker.Start()
                           Dim started = Now
                           main.BtnGetLogData.PerformClick()
                           Assert.InRange((Now - started).TotalSeconds, 0.5, 4)
                           Assert.Contains("VELVADOR-TORRAREL", Titles)
                           ' A stopped download must not open the log data screen, must restore
                           ' the button text, and must leave the meter's three logs for the next
                           ' read.
                           Assert.False(shown)
                           Assert.Equal(My.Resources.LABEL_GET_LOGDATA_START, main.BtnGetLogData.Text)
                           main.BtnGetInfo.PerformClick()
                           Assert.Equal("3", main.LblLogFileCount.Text)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MeasuringModeAndDigitsAreSavedAndSent()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           main.OptMeasureMode_Stability.Checked = True
                           main.UdJudgeTime.Value = 9
                           main.UdJudgeRange.Value = 0.005D
                           main.UdLogInterval.Value = 30
                           main.BtnMeasureModeSet.PerformClick()
                           main.Opt2Digit.Checked = True
                           main.BtnSetDispDigit.PerformClick()
                       End Using
                   End Sub)
            ' Stability mode is expected to reach the meter as 1 and two digits as 0, and the
            ' judge time is also kept in the registry.
            Assert.Equal("9", GetSetting(APP_NAME, "SYSTEM", "JudgeTime"))
            Assert.Equal({"1", "9", "0.005", "30", "0"}, {meter("measure_mode"), meter("judge_time"), meter("judge_range"), meter("log_interval"), meter("aw_digit")})
        End Using
    End Sub

    <Fact>
    Public Sub LanguageChoiceIsSavedForTheNextStart()
        Ui.Run(Sub()
                   Using main = MeterFile.ShowMain()
                       main.MnuLanguage_Japanese.PerformClick()
                       Assert.Equal("ja-JP", GetSetting(APP_NAME, "SYSTEM", "Language"))
                       main.MnuLanguage_English.PerformClick()
                       Assert.Equal("en-US", GetSetting(APP_NAME, "SYSTEM", "Language"))
                       ' Each language item stores its culture name under SYSTEM/Language; the
                       ' last box shown is the change-language notice, answered OK by default.
                       Assert.Equal(My.Resources.MSG_TITLE_CHANGE_LANGUAGE, Titles.Last())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAndNoKeepsTheWindow()
        ' The first exit query is answered No and the window stays; the second is answered Yes and
        ' the window hides, so exactly two boxes with the same title appear.
        Ui.Run(Sub()
                   Using main = MeterFile.ShowMain()
                       main.BtnExit.PerformClick()
                       Assert.True(main.Visible)
                       main.BtnExit.PerformClick()
                       Assert.False(main.Visible)
                       Assert.Equal({My.Resources.MSG_QUERY_APPLICATION_EXIT_TITLE, My.Resources.MSG_QUERY_APPLICATION_EXIT_TITLE}, Titles.ToArray())
                   End Using
               End Sub, DialogResult.No, DialogResult.Yes)
    End Sub

End Class
