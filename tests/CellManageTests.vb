Imports System.IO

''' <summary>Cell management against the meter stand-in, and its cell data files.</summary>
Public Class CellManageTests

    ''' <summary>
    ''' Only creates and shows the cell screen. Tests that need the meter show the main screen first
    ''' in the same Using.
    ''' </summary>
    Private Shared Function OpenCell() As FrmCellManage
        Dim screen As New FrmCellManage
        screen.Show()
        Return screen
    End Function

    <Fact>
    Public Sub ReadShowsTheCellAndWriteSendsTheEdits()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCell()
                           ' Reading fills the labels from the meter's cell data. The serial shows
                           ' zero-padded to six digits, the quick line has two points and the
                           ' stability line one, so its second reference is blank.
                           screen.BtnCellLoad.PerformClick()
                           Assert.Equal("001234", screen.UdSerialNo.Text)
                           Assert.Equal({USER_LINE_TYPE(1), USER_LINE_TYPE(0)}, {screen.LblQuickLineType.Text, screen.LblStabilityLineType.Text})
                           Assert.Equal({"0.330", "-0.003", "0.753", "-0.011"}, {screen.LblQuickStdAw1.Text, screen.LblQuickAdjAw1.Text, screen.LblQuickStdAw2.Text, screen.LblQuickAdjAw2.Text})
                           Assert.Equal({"0.753", "-0.007", ""}, {screen.LblStabilityStdAw1.Text, screen.LblStabilityAdjAw1.Text, screen.LblStabilityStdAw2.Text})
                           Assert.Equal({"0.740", "0.753", "0.013", "Lab A", "Sato"}, {screen.LblMeasure5MinValue.Text, screen.LblMeasureTimeValue.Text,
                                        screen.LblResponseTimeAdjValue.Text, screen.TxtComment.Text, screen.TxtOperatorName.Text})
                           ' Both save buttons become enabled after a successful read; the next
                           ' test checks that a failed read leaves them off.
                           Assert.True(screen.BtnCellSave.Enabled AndAlso screen.BtnFileSave.Enabled)

                           screen.UdSerialNo.Value = 5678
                           screen.TxtComment.Text = "Lab B"
                           screen.TxtOperatorName.Text = "Ito"
                           screen.BtnCellSave.PerformClick()
                           ' The serial box is set to 1 before reading again, so the 005678 seen
                           ' afterwards must have come back from the meter, not from the box.
                           screen.UdSerialNo.Value = 1
                           screen.BtnCellLoad.PerformClick()
                           Assert.Equal({"005678", "Lab B", "Ito", "0.330"}, {screen.UdSerialNo.Text, screen.TxtComment.Text, screen.TxtOperatorName.Text, screen.LblQuickStdAw1.Text})
                       End Using
                   End Sub)
            ' The meter keeps the serial without padding, as the digits 5678.
            Assert.Equal({"5678", "Lab B", "Ito"}, {meter("serial"), meter("comment"), meter("operator")})
        End Using
    End Sub

    <Fact>
    Public Sub AReplyOrFileThatCannotBeReadLeavesNothingToSave()
        Using meter As New MeterFile()
            ' A comma inside the comment breaks the meter's reply, so the first read fails and
            ' leaves nothing to save.
            meter("comment") = "Lab,A"
            Dim bad = Path.Combine(Ui.Folder, "bad.awcell")
            File.WriteAllText(bad, "something else" & vbCrLf)
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCell()
                           screen.BtnCellLoad.PerformClick()
                           ' A failed read reports the device-info error title, keeps Read enabled
                           ' for another try and leaves Save disabled.
                           Assert.Equal({My.Resources.MSG_ERROR_DEVICEINFO_TITLE}, Titles.ToArray())
                           Assert.True(screen.BtnCellLoad.Enabled)
                           Assert.False(screen.BtnCellSave.Enabled)
                           ' With the comma removed, the same read succeeds and enables Save again
                           ' before the file check.
                           meter("comment") = "Lab A"
                           screen.BtnCellLoad.PerformClick()
                           Assert.True(screen.BtnCellSave.Enabled)
                           ' The dialog's own name box and open button are reached through
                           ' FileDialog's non-public fields, looked up by name. The path is typed
                           ' and confirmed from code while the dialog is open.
                           Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen.DlgFileLoad)
                           OnDialog = Sub(f)
                                          CType(part("fileNameComboBox"), ComboBox).Text = bad
                                          CType(part("openSaveButton"), Button).PerformClick()
                                      End Sub
                           ' Loading a file that is not cell data shows the data-file error title
                           ' and disables both save buttons that the earlier read had enabled.
                           screen.BtnFileLoad.PerformClick()
                           Assert.Equal(My.Resources.MSG_ERROR_CELL_DATAFILE_TITLE, Titles.Last())
                           Assert.False(screen.BtnCellSave.Enabled OrElse screen.BtnFileSave.Enabled)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub InitialiseResetsTheTickedParts()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCell()
                           ' Initialise stays disabled until at least one part is ticked.
                           Assert.False(screen.BtnCellInitExec.Enabled)
                           screen.ChkQuickSpan.Checked = True
                           screen.ChkResponseTime.Checked = True
                           Assert.True(screen.BtnCellInitExec.Enabled)
                           Messages.Clear()
                           screen.BtnCellInitExec.PerformClick()
                           ' The finish message puts the heading, a blank line, then one line per
                           ' ticked part.
                           Assert.Equal({My.Resources.MSG_FINISH_CELLDATA_INIT & vbCrLf & vbCrLf & My.Resources.MSG_FINISH_CELLDATA_QUICK_SPAN &
                                         vbCrLf & My.Resources.MSG_FINISH_CELLDATA_ADJ}, Messages.ToArray())
                       End Using
                   End Sub)
            ' Quick span resets each segment to Aw 1, a 1, b 0, and response time resets the
            ' adjustment to 0. Stability was not ticked.
            Assert.Equal({"1,1,0,1,1,0", "1,1.01,0,1,1.01,0", "0"}, {meter("quick_coefs"), meter("stability_coefs"), meter("response_adj")})
        End Using
    End Sub

    <Fact>
    Public Sub ACellDataFileReadsBackTheSameAndAnotherFileIsRefused()
        ' The third coefficient set is Nothing, so only the first two sets are compared after
        ' loading. Index 0 of each reference array is 0, and the arrays are compared whole.
        Dim cell As New UserCellData_t With {.SerialNo = 42, .Quick_LineType = 2, .Stability_LineType = 1, .Measure5MinValue = 0.74, .MeasureTimeValue = 0.753,
            .ResponseTimeAdjValue = 0.013, .Comment = "Lab A", .OperatorName = "Sato",
            .Quick_Coefs = {New AwAdjustCoefs_t With {.Aw = 0.6, .a = 1.02, .b = -0.004}, New AwAdjustCoefs_t With {.Aw = 1, .a = 0.98, .b = 0.02}, Nothing},
            .Stability_Coefs = {New AwAdjustCoefs_t With {.Aw = 1, .a = 1.01, .b = 0}, New AwAdjustCoefs_t With {.Aw = 1, .a = 1, .b = 0}, Nothing},
            .Quick_StdAw = {0, 0.33, 0.753, 0.9}, .Stability_StdAw = {0, 0.753, 0, 0}}
        Dim file = Path.Combine(Ui.Folder, "cell.awcell")
        Dim loaded As New UserCellData_t
        Ui.Run(Sub()
                   ' Saving and loading both run inside WithCommaDecimals, so the round trip must
                   ' hold under that helper's number format too.
                   WithCommaDecimals(Sub()
                                         Assert.Equal(0, UserCellData_FileSave(file, cell))
                                         Assert.Equal(0, UserCellData_FileLoad(file, loaded))
                                     End Sub)
                   IO.File.WriteAllText(file, "something else" & vbCrLf)
                   ' A file of other text is refused with -1 and the data-file error title. It
                   ' loads into a fresh structure so the values loaded above stay intact.
                   Assert.Equal(-1, UserCellData_FileLoad(file, New UserCellData_t))
                   Assert.Equal({My.Resources.MSG_ERROR_CELL_DATAFILE_TITLE}, Titles.ToArray())
               End Sub)
        Assert.Equal({cell.SerialNo, cell.Quick_LineType, cell.Stability_LineType}, {loaded.SerialNo, loaded.Quick_LineType, loaded.Stability_LineType})
        Assert.Equal({cell.Comment, cell.OperatorName}, {loaded.Comment, loaded.OperatorName})
        Assert.Equal(cell.Quick_Coefs.Take(2), loaded.Quick_Coefs.Take(2))
        Assert.Equal(cell.Stability_Coefs.Take(2), loaded.Stability_Coefs.Take(2))
        Assert.Equal({cell.Measure5MinValue, cell.MeasureTimeValue, cell.ResponseTimeAdjValue}, {loaded.Measure5MinValue, loaded.MeasureTimeValue, loaded.ResponseTimeAdjValue})
        Assert.Equal(cell.Quick_StdAw, loaded.Quick_StdAw)
        Assert.Equal(cell.Stability_StdAw, loaded.Stability_StdAw)
    End Sub

    <Fact>
    Public Sub AnOperatorNameOfOtherCharactersKeepsFocus()
        Ui.Run(Sub()
                   Using main = MeterFile.ShowMain(), screen = OpenCell()
                       ' An exclamation mark fails the operator name's validation, while a space
                       ' and a digit pass.
                       screen.TxtOperatorName.Text = "Sato!"
                       Messages.Clear()
                       Assert.False(screen.ValidateChildren())
                       Assert.Equal({My.Resources.MSG_ERROR_DATA}, Messages.ToArray())
                       screen.TxtOperatorName.Text = "Sato 2"
                       ' The comment keeps the same rule as on the calibration screen: a hyphen
                       ' fails and an underscore passes.
                       screen.TxtComment.Text = "Lab-A"
                       Assert.False(screen.ValidateChildren())
                       screen.TxtComment.Text = "Lab_A"
                       Assert.True(screen.ValidateChildren())
                   End Using
               End Sub)
    End Sub

End Class
