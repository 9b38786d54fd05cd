Imports System.Collections.Generic
''' <summary>Response-time calibration follows the cell's run on the meter stand-in.</summary>
Public Class ResponseTimeTests

    ''' <summary>Starts the cell's run on the meter shortly, for a length in minutes.</summary>
    Private Shared Sub StartRun(meter As MeterFile, minutes As String)
        ' The run starts two seconds from now, written in the meter's yyyyMMddHHmmss form; minutes
        ' is text so fractional lengths such as 0.1 can be given.
        meter("run_start") = Now.AddSeconds(2).ToString("yyyyMMddHHmmss")
        meter("run_minutes") = minutes
    End Sub

    ''' <summary>Calls check on the screen every 100 ms until it returns True.</summary>
    Private Shared Sub Watch(screen As FrmResponseTime, check As Func(Of Boolean))
        ' The timer ticks on the UI thread; checking Enabled first keeps a tick already queued
        ' from calling check after Stop.
        Dim monitor As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler monitor.Tick, Sub()
                                     If monitor.Enabled AndAlso check() Then monitor.Stop()
                                 End Sub
        monitor.Start()
    End Sub

    <Fact>
    Public Sub ARunFromAgingGivesTheAdjustmentAndWritesItToTheCell()
        Using meter As New MeterFile()
            Dim seen As New List(Of String)
            Dim values() As String = Nothing, expected() As String = Nothing
            Dim rows As Integer
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           ' The statuses are expected in this order, each recorded once as the
                           ' label changes.
                           expected = {My.Resources.MSG_STATUS_CELL_READY, My.Resources.MSG_STATUS_AGING, My.Resources.MSG_STATUS_SAMPLING, My.Resources.MSG_STATUS_SAMPLE_FINISH}
                           StartRun(meter, "7")
                           OnDialog = Sub(f)
                                          Dim screen = CType(f, FrmResponseTime)
                                          seen.Add(screen.LblMessage.Text)
                                          screen.OptCellType_SHT3x.Checked = True
                                          screen.UdMeasureTime.Value = 5
                                          ' Speeding the one-second sampling timer to 5 ms lets
                                          ' the five-minute measurement finish quickly; the
                                          ' watcher is stopped once the result appears.
                                          Dim watcher = SpeedUp(screen.TmrSampleInterval)
                                          Watch(screen, Function()
                                                            If seen.Last() <> screen.LblMessage.Text Then seen.Add(screen.LblMessage.Text)
                                                            ' An empty adjustment label means the run has not
                                                            ' finished yet.
                                                            If screen.LblResponseTimeAdjValue.Text = "" Then Return False
                                                            watcher.Stop()
                                                            values = {screen.LblMeasure5minValue.Text, screen.LblMeasureTimeValue.Text, screen.LblResponseTimeAdjValue.Text}
                                                            rows = screen.DgvMeasureData.Rows.Count
                                                            ' Save and Back are clicked later, outside this
                                                            ' tick, since Back closes the modal screen; OK
                                                            ' answers the finish box and Yes answers the
                                                            ' data-not-saved query that follows.
                                                            screen.BeginInvoke(Sub()
                                                                                   screen.BtnSaveCell.PerformClick()
                                                                                   screen.BtnBack.PerformClick()
                                                                               End Sub)
                                                            Return True
                                                        End Function)
                                      End Sub
                           main.ToolStripMenuItem_ResponseTimeCal.PerformClick()
                           Assert.Equal({My.Resources.MSG_FINISH_RESPONSETIME_ADJVALUE_TITLE, My.Resources.MSG_QUERY_DATANOTSAVE_TITLE}, Titles.Take(2))
                       End Using
                   End Sub, DialogResult.OK, DialogResult.Yes)
            Assert.Equal(expected, seen)
            Assert.Equal(1, rows)
            Dim at5 = CSng(values(0)), atEnd = CSng(values(1))
            ' The adjustment shown is the end value minus the five-minute value to three places,
            ' e.g. 0.760 - 0.752 gives "0.008"; the tolerance below allows for values shown
            ' rounded to three decimals.
            Assert.Equal((atEnd - at5).ToString("0.000"), values(2))
            Assert.Equal({at5, atEnd, atEnd - at5}, {CSng(meter("measure5min")), CSng(meter("measure_time_value")), CSng(meter("response_adj"))}, New ToleranceComparer(0.0006F))
            ' The chosen measure time is also kept in the registry.
            Assert.Equal("5", GetSetting(APP_NAME, "SYSTEM", "ResponseTimeCal_MeasureTime"))
        End Using
    End Sub

    <Fact>
    Public Sub TheCellStoppingMidRunCancelsBackToReady()
        Using meter As New MeterFile()
            Dim seen As New List(Of String), expected() As String = Nothing
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           expected = {My.Resources.MSG_STATUS_CELL_READY, My.Resources.MSG_STATUS_AGING, My.Resources.MSG_STATUS_CELL_READY}
                           ' A 0.1-minute run (six seconds) ends during aging, so the screen
                           ' returns to ready; after the third status, Back closes it.
                           StartRun(meter, "0.1")
                           OnDialog = Sub(f)
                                          Dim screen = CType(f, FrmResponseTime)
                                          seen.Add(screen.LblMessage.Text)
                                          Watch(screen, Function()
                                                            If seen.Last() <> screen.LblMessage.Text Then seen.Add(screen.LblMessage.Text)
                                                            If seen.Count < 3 Then Return False
                                                            screen.BeginInvoke(Sub() screen.BtnBack.PerformClick())
                                                            Return True
                                                        End Function)
                                      End Sub
                           main.ToolStripMenuItem_ResponseTimeCal.PerformClick()
                       End Using
                   End Sub)
            Assert.Equal(expected, seen)
        End Using
    End Sub

    <Fact>
    Public Sub AnAdCellMeasuresForAtLeastNineMinutes()
        Using meter As New MeterFile()
            Dim measureTime As Decimal
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           OnDialog = Sub(f)
                                          Dim screen = CType(f, FrmResponseTime)
                                          ' Choosing the AD cell after setting 6 minutes must
                                          ' raise the measure time to 9; no run is started, so
                                          ' Back closes the screen at once.
                                          screen.OptCellType_SHT3x.Checked = True
                                          screen.UdMeasureTime.Value = 6
                                          screen.OptCellType_AD.Checked = True
                                          measureTime = screen.UdMeasureTime.Value
                                          screen.BtnBack.PerformClick()
                                      End Sub
                           main.ToolStripMenuItem_ResponseTimeCal.PerformClick()
                       End Using
                   End Sub)
            Assert.Equal(9D, measureTime)
        End Using
    End Sub

End Class
