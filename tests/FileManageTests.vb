Imports System.IO

''' <summary>The file management screen lists, shows and deletes the saved logs.</summary>
Public Class FileManageTests

    ''' <summary>
    ''' Writes a two-record log into the data folder with the given measure mode. Both coefficient
    ''' arrays are given three entries before saving.
    ''' </summary>
    Private Shared Sub SaveLog(name As String, mode As Integer)
        Directory.CreateDirectory(DATA_SAVE_FOLDER)
        Dim info As New LogFileInfo_t With {.Person = "Sato", .Comment = {"lab A", "shelf 2"}}
        info.LogFileData.MeasureDateTime = New Date(2025, 2, 14, 9, 30, 0)
        info.LogFileData.SerialNo = 1234
        info.LogFileData.CellAw = 0.753
        info.LogFileData.AwDispDigit = 1
        info.LogFileData.MeasureMode = mode
        info.LogFileData.JudgeTime = 5
        info.LogFileData.JudgeRange = 0.002
        info.LogFileData.LogInterval = 10
        info.LogFileData.LogDataCount = 2
        ReDim info.LogFileData.Quick_Coefs(2)
        ReDim info.LogFileData.Stability_Coefs(2)
        Save_LogData(Path.Combine(DATA_SAVE_FOLDER, name), info, {New MeasureData_t With {.CellAw = 0.75}, New MeasureData_t With {.CellAw = 0.753}})
    End Sub

    <Fact>
    Public Sub ListsTheLogsAndShowsTheChosenOne()
        Ui.Run(Sub()
                   SaveLog("stability.csv", 1)
                   Using screen As New FrmFilemanage
                       screen.Show()
                       ' Selecting the file in the list loads its header into the labels.
                       Dim index = screen.lstDataFile.Items.IndexOf("stability.csv")
                       screen.lstDataFile.SelectedIndex = index
                       Assert.Equal(My.Resources.MSG_MODE_STABILITY, screen.LblMeasureMode.Text)
                       Assert.Equal("2025/02/14 09:30:00", screen.LblMeasureDateTime.Text)
                       ' The serial is zero-padded to six digits and the judge range shown to four
                       ' decimals, so 0.002 reads 0.0020. The response-time adjustment, left unset
                       ' in SaveLog, shows as dashes.
                       Assert.Equal({"001234", "0.753", "Sato", "5", "0.0020", "10", "-----"},
                                    {screen.LblSerialNo.Text, screen.LblMeasureValue.Text, screen.LblPerson.Text, screen.LblJudgeTime.Text,
                                     screen.LblJudgeRange.Text, screen.LblLogInterval.Text, screen.LblResponseTimeAdjValue.Text})
                       ' Each comment line is followed by a line break, the last one included.
                       Assert.Equal("lab A" & vbNewLine & "shelf 2" & vbNewLine, screen.LblComment.Text)
                       Assert.True(screen.btnPrint.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherCsvIsNotATargetAndClearsTheDetails()
        Ui.Run(Sub()
                   SaveLog("quick.csv", 0)
                   ' A CSV in the same folder that is not a saved log still appears in the list.
                   File.WriteAllText(Path.Combine(DATA_SAVE_FOLDER, "other.csv"), "a,b,c" & vbCrLf)
                   Using screen As New FrmFilemanage
                       screen.Show()
                       screen.lstDataFile.SelectedIndex = screen.lstDataFile.Items.IndexOf("quick.csv")
                       ' In quick mode (0) the judge time shows dashes, although the log holds 5.
                       Assert.Equal("-----", screen.LblJudgeTime.Text)
                       screen.lstDataFile.SelectedIndex = screen.lstDataFile.Items.IndexOf("other.csv")
                       ' Choosing the other file reports that it is not a target. It also clears
                       ' the details and the selection and disables Delete.
                       Assert.Equal({My.Resources.MSG_ERROR_NOT_TARGET_FILE}, Messages.ToArray())
                       Assert.Equal("", screen.LblMeasureMode.Text)
                       Assert.Equal(-1, screen.lstDataFile.SelectedIndex)
                       Assert.False(screen.btnFileDelete.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsOnePageOfTheChosenLog()
        Ui.Run(Sub()
                   SaveLog("print.csv", 1)
                   Using screen As New FrmFilemanage
                       screen.Show()
                       screen.lstDataFile.SelectedIndex = screen.lstDataFile.Items.IndexOf("print.csv")
                       ' The preview controller renders pages in memory instead of sending them to
                       ' a printer, so the pages can be counted.
                       Dim preview As New Drawing.Printing.PreviewPrintController
                       screen.prtFileDoc.PrintController = preview
                       screen.prtFileDoc.Print()
                       ' The two-record log prints on exactly one page.
                       Assert.Single(preview.GetPreviewPageInfo())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheFile()
        Ui.Run(Sub()
                   SaveLog("gone.csv", 1)
                   Using screen As New FrmFilemanage
                       screen.Show()
                       screen.lstDataFile.SelectedIndex = screen.lstDataFile.Items.IndexOf("gone.csv")
                       ' The first click is answered No and keeps the file. The second is answered
                       ' Yes and removes it from disk and from the list, matching the No, Yes
                       ' handed to Ui.Run.
                       screen.btnFileDelete.PerformClick()
                       Assert.True(File.Exists(Path.Combine(DATA_SAVE_FOLDER, "gone.csv")))
                       screen.btnFileDelete.PerformClick()
                       Assert.False(File.Exists(Path.Combine(DATA_SAVE_FOLDER, "gone.csv")))
                       Assert.DoesNotContain("gone.csv", screen.lstDataFile.Items.Cast(Of String))
                   End Using
               End Sub, DialogResult.No, DialogResult.Yes)
    End Sub

End Class
