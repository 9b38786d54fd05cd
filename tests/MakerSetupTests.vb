Imports System.IO

''' <summary>The maker setup screen against the meter stand-in, and its maker files.</summary>
Public Class MakerSetupTests

    ''' <summary>
    ''' The screen is opened with Show rather than ShowDialog so the test can drive its controls
    ''' directly; callers dispose it through Using.
    ''' </summary>
    Private Shared Function OpenMaker() As FrmMakerSetup
        Dim screen As New FrmMakerSetup
        screen.Show()
        Return screen
    End Function

    ''' <summary>Fills the quick-mode boxes with points (Aw, adjustment) and picks their count.</summary>
    Private Shared Sub SetQuickPoints(screen As FrmMakerSetup, ParamArray points()() As String)
        ' The index is the point count minus 2, so two points pick index 0 and three pick 1; the
        ' boxes are found by name, numbered from 1, and a missing name gives Nothing and then a
        ' NullReferenceException.
        screen.CboAwAdjust_QuickMode_LineType.SelectedIndex = points.Length - 2
        For i = 1 To points.Length
            screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Aw" & i).Text = points(i - 1)(0)
            screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Adj" & i).Text = points(i - 1)(1)
        Next
    End Sub

    <Fact>
    Public Sub OpensWithTheSavedTablesAndSetsAlarmRangeAndTemperatureMonitor()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       ' These settings are written before the screen opens, so the screen must
                       ' load them: line type 1 should enable three Aw boxes, and the saved Aw_2
                       ' should appear in the third box, formatted to three places.
                       SaveSetting(APP_NAME, "MakerSetup", "QuickMode_LineType", "1")
                       SaveSetting(APP_NAME, "MakerSetup", "QuickMode_Aw_2", "0.7")
                       Using main = MeterFile.ShowMain(), screen = OpenMaker()
                           Dim box = Function(n As Integer) screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Aw" & n)
                           Assert.Equal({"0.700", "True", "False"}, {box(3).Text, box(3).Enabled.ToString(), box(4).Enabled.ToString()})
                           screen.UdCalCoefsAlarm_Min.Value = 0.2D
                           screen.UdCalCoefsAlarm_Max.Value = 1.8D
                           screen.BtnCalCoefsAlarmSet.PerformClick()
                           screen.UdCellTempMonitor.Value = 2.5D
                           screen.BtnCellTempMonitorSet.PerformClick()
                       End Using
                   End Sub)
            ' Each Set button must send its value to the meter and also keep it in the registry
            ' under MakerSetup.
            Assert.Equal({"0.2", "1.8", "2.5"}, {meter("alarm_min"), meter("alarm_max"), meter("temp_range")})
            Assert.Equal({"0.2", "1.8", "2.5"}, {GetSetting(APP_NAME, "MakerSetup", "CalCoefsAlarm_Min"), GetSetting(APP_NAME, "MakerSetup", "CalCoefsAlarm_Max"),
                                                GetSetting(APP_NAME, "MakerSetup", "CellTempMonitorRange")})
        End Using
    End Sub

    <Fact>
    Public Sub QuickAdjustmentSendsOneLinePerSegment()
        Using meter As New MeterFile()
            Dim sent As String = Nothing
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenMaker()
                           ' Worked example: from (0.200, 0.010) to (0.500, 0.040) the slope is
                           ' 0.03 / 0.3 = 0.1 and the offset is 0.010 - 0.1 × 0.2 = -0.01; the
                           ' flat second segment gives a 0 and b 0.04, runs up to Aw 1, and fills
                           ' the remaining three of the five (Aw, a, b) triplets.
                           SetQuickPoints(screen, {"0.200", "0.010"}, {"0.500", "0.040"}, {"0.800", "0.040"})
                           screen.BtnAwAdjust_QuickModeSet.PerformClick()
                           ' The first sent table is kept here before the second send overwrites
                           ' it.
                           sent = meter("quick_table")
                           ' An empty box counts as 0, as the points read from it do.
                           screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Adj1").Text = ""
                           ' With the first adjustment blank, the slope becomes 0.04 / 0.3 ≈
                           ' 0.13333, adjustment index 0 is saved as "0", and the third Aw is
                           ' saved under index 2.
                           screen.BtnAwAdjust_QuickModeSet.PerformClick()
                       End Using
                   End Sub)
            Assert.Equal("0", GetSetting(APP_NAME, "MakerSetup", "QuickMode_Adjust_0"))
            Assert.StartsWith("0.5,0.13333", meter("quick_table"))
            ' The values are parsed with the invariant culture because the meter's memory holds
            ' dot decimals.
            Dim table = sent.Split(","c).Select(Function(v) Single.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()
            Assert.Equal({0.5F, 0.1F, -0.01F, 1, 0, 0.04F, 1, 0, 0.04F, 1, 0, 0.04F, 1, 0, 0.04F}, table, New ToleranceComparer(0.00001F))
            Assert.Equal("1", meter("quick_table_type"))
            Assert.Equal("0.8", GetSetting(APP_NAME, "MakerSetup", "QuickMode_Aw_2"))
        End Using
    End Sub

    <Fact>
    Public Sub PointsThatDoNotRiseAreRefusedAndNothingIsSent()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenMaker()
                           SetQuickPoints(screen, {"0.500", "0.010"}, {"0.400", "0.040"})
                           ' The list is cleared after the boxes are filled so only the click's
                           ' messages are compared; the meter's quick table must still hold the
                           ' sample file's value.
                           Messages.Clear()
                           screen.BtnAwAdjust_QuickModeSet.PerformClick()
                           Assert.Equal({My.Resources.MSG_ERROR_AW_SETTING}, Messages.ToArray())
                       End Using
                   End Sub)
            Assert.Equal("0.4,0.125,-0.05,0.6,0,0,1,1.25,-0.75,1,1.25,-0.75,1,1.25,-0.75", meter("quick_table"))
        End Using
    End Sub

    <Fact>
    Public Sub AnAwOrAdjustmentOutOfRangeKeepsFocus()
        Ui.Run(Sub()
                   Using main = MeterFile.ShowMain(), screen = OpenMaker()
                       ' Aw 1.5 and adjustment -1.2 each fail validation with their own message,
                       ' and ValidateChildren reports False; no MeterFile is made because nothing
                       ' is sent.
                       Dim aw = screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Aw1")
                       Dim adj = screen.GrpAwAdjust_StabilityMode.Controls("TxtAwAdjust_StabilityMode_Adj1")
                       aw.Text = "1.5"
                       Messages.Clear()
                       Assert.False(screen.ValidateChildren())
                       aw.Text = "0.1"
                       adj.Text = "-1.2"
                       Assert.False(screen.ValidateChildren())
                       Assert.Equal({My.Resources.MSG_ERROR_AW_RANGE, My.Resources.MSG_ERROR_ADJ_RANGE}, Messages.ToArray())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadCalculateAndWriteTheCellsTables()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenMaker()
                           screen.BtnCellLoad.PerformClick()
                           ' Loaded labels are numbered from 1 per segment: the sample quick table
                           ' holds (0.4, 0.125, -0.05), (0.6, 0, 0) and (1, 1.25, -0.75), so the
                           ' third segment's a and b are 1.25 and -0.75.
                           Assert.Equal({LINE_TYPE(2), "0.400", "1.25000", "-0.75000"}, {screen.LblQuickLineType.Text, screen.LblQuickAw1.Text, screen.LblQuickCoefs_a3.Text, screen.LblQuickCoefs_b3.Text})
                           Assert.Equal({LINE_TYPE(1), "0.05000", "-0.03000"}, {screen.LblStabilityLineType.Text, screen.LblStabilityCoefs_a2.Text, screen.LblStabilityCoefs_b2.Text})
                           SetQuickPoints(screen, {"0.200", "0"}, {"0.800", "0"})
                           ' The calculation evaluates the loaded quick line at each Aw: 0.125 ×
                           ' 0.2 - 0.05 = -0.025 in the first segment and 1.25 × 0.8 - 0.75 =
                           ' 0.250 in the third.
                           screen.BtnAdjValueCalc_QuickMode.PerformClick()
                           Assert.Equal({"-0.025", "0.250"}, {screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Adj1").Text,
                                                              screen.GrpAwAdjust_QuickMode.Controls("TxtAwAdjust_QuickMode_Adj2").Text})
                           ' Overwriting the meter's tables before saving shows that Save writes
                           ' the tables the screen loaded, which restores both sample tables.
                           meter("quick_table") = "1,1,0,1,1,0,1,1,0,1,1,0,1,1,0"
                           meter("stability_table") = meter("quick_table")
                           screen.BtnCellSave.PerformClick()
                       End Using
                   End Sub)
            Assert.Equal("0.4,0.125,-0.05,0.6,0,0,1,1.25,-0.75,1,1.25,-0.75,1,1.25,-0.75", meter("quick_table"))
            Assert.Equal("0.6,0,0,1,0.05,-0.03,1,0.05,-0.03,1,0.05,-0.03,1,0.05,-0.03", meter("stability_table"))
        End Using
    End Sub

    <Fact>
    Public Sub AMakerFileReadsBackTheSameAndAnotherFileIsRefused()
        ' Upper bounds of 4 give five entries each; the quick Aw values run from 0.2 to 1.0 in
        ' steps of 0.2.
        Dim quick(4), stability(4), quickBack(4), stabilityBack(4) As AwAdjustCoefs_t
        For i = 0 To 4
            quick(i) = New AwAdjustCoefs_t With {.Aw = 0.2F * (i + 1), .a = 1.1F + i, .b = -0.01F * i}
            stability(i) = New AwAdjustCoefs_t With {.Aw = 1, .a = 0.9F, .b = 0.02F}
        Next
        Dim file = Path.Combine(Ui.Folder, "maker.awmaker")
        Dim quickType, stabilityType As Integer
        Ui.Run(Sub()
                   ' A result of 0 means success and -1 a refused file; the types and tables are
                   ' checked after both loads, so a refused file must leave them as the successful
                   ' load set them.
                   Assert.Equal(0, MakerCellData_FileSave(file, 3, quick, 1, stability))
                   Assert.Equal(0, MakerCellData_FileLoad(file, quickType, quickBack, stabilityType, stabilityBack))
                   IO.File.WriteAllText(file, "something else" & vbCrLf)
                   Assert.Equal(-1, MakerCellData_FileLoad(file, quickType, quickBack, stabilityType, stabilityBack))
               End Sub)
        Assert.Equal({3, 1}, {quickType, stabilityType})
        Assert.Equal(quick, quickBack)
        Assert.Equal(stability, stabilityBack)
    End Sub

End Class
