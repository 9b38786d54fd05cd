Imports System.Collections.Generic
''' <summary>Aw calibration against the meter stand-in.</summary>
Public Class AwCalTests

    ''' <summary>Opens the calibration screen after Get info, as Calibrate > Aw does.</summary>
    Private Shared Function OpenCal(main As FrmMain) As FrmCal_Aw
        ' Get info is pressed on the main screen before the calibration screen is created, so
        ' every test here starts from a main screen that has already queried the meter.
        main.BtnGetInfo.PerformClick()
        Dim screen As New FrmCal_Aw
        screen.Show()
        Return screen
    End Function

    Private Shared Sub SetPoints(screen As FrmCal_Aw, std() As String, Optional measured() As String = Nothing)
        ' The line type follows the point count: index 0 for one point, 1 for two and 2 for three.
        ' This is why the sampling test finds quick_type "2" on the meter.
        screen.CboLineType.SelectedIndex = std.Length - 1
        For i = 1 To std.Length
            ' Controls are numbered from 1, so point i takes entry i-1 of the arrays. With no
            ' readings given, the measured boxes are left alone for sampling to fill.
            screen.PnlSample.Controls("TxtStdAw_" & i).Text = std(i - 1)
            If measured IsNot Nothing Then screen.PnlSample.Controls("TxtAw_" & i).Text = measured(i - 1)
        Next
    End Sub

    <Fact>
    Public Sub SamplingThreePointsGivesTheCoefficientsAndOkWritesThem()
        Using meter As New MeterFile()
            Dim raw() As String = {"0.320", "0.740", "0.910"}
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCal(main), watcher = SpeedUp(screen.TmrSampleInterval)
                           screen.OptCalMode_Quick.Checked = True
                           SetPoints(screen, {"0.330", "0.753", "0.900"})
                           screen.UdSampleTime.Value = 1
                           screen.UdSerialNo.Value = 4321
                           screen.TxtComment.Text = "Lot 7"
                           screen.CboOperatorName.Text = "Suzuki"
                           ' Each point's reading is set on the meter when that point's start
                           ' prompt is shown, so the sample taken for point i is raw(i-1).
                           OnMessage = Sub(text)
                                           For i = 1 To 3
                                               If text = String.Format(My.Resources.MSG_INFO_POINT_START, i) Then meter("sample_aw") = raw(i - 1)
                                           Next
                                       End Sub
                           screen.BtnStartStop.PerformClick()
                           Dim result = screen.TxtResult.Text
                           ' Each segment is the line from measured to reference through
                           ' neighbouring points: a1 = (0.753-0.330)/(0.740-0.320) = 1.00714 and
                           ' b1 = 0.330-1.00714*0.320 = 0.00771. Likewise a2 =
                           ' (0.900-0.753)/(0.910-0.740) = 0.86471 and b2 = 0.753-0.86471*0.740 =
                           ' 0.11312. The break Aw1 is point 2's measured 0.740, not its
                           ' reference, and the last segment runs to 1.000.
                           For Each line In {"a1,1.00714", "b1,0.00771", "Aw1,0.740", "a2,0.86471", "b2,0.11312", "Aw2,1.000"}
                               Assert.Contains(line, result)
                           Next
                           ' The third sampled reading is left in the third measured box.
                           Assert.Equal("0.910", screen.PnlSample.Controls("TxtAw_3").Text)
                           screen.BtnOK.PerformClick()
                           Assert.False(screen.Visible)
                       End Using
                   End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
            ' Once the body has run, OK has written the serial, comment and line type to the
            ' meter.
            Assert.Equal("4321", meter("serial"))
            Assert.Equal("Lot 7", meter("comment"))
            Assert.Equal("2", meter("quick_type"))
            ' quick_coefs keeps each segment as Aw, a, b in that order. The values are parsed with
            ' the invariant culture and compared within 0.00001, because the result text is
            ' rounded to five decimals.
            Dim coefs = meter("quick_coefs").Split(","c).Select(Function(v) Single.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()
            Assert.Equal({0.74F, 1.00714F, 0.00771F, 1.0F, 0.86471F, 0.11312F}, coefs, New ToleranceComparer(0.00001F))
            ' The serial is also kept in the program's settings, zero-padded to six digits, so
            ' 4321 becomes 004321.
            Assert.Equal("004321", GetSetting(APP_NAME, "SYSTEM", "SerialNo"))
        End Using
    End Sub

    ''' <summary>
    ''' One point gives a line through the origin: 0.760/0.750 = 1.01333 with b 0. Two points give
    ''' one segment: a = (0.900-0.330)/(0.800-0.300) = 1.14 and b = 0.330-1.14*0.300 = -0.012. Three
    ''' points whose first two measured values equal their references give an identity first segment
    ''' breaking at 0.753. Its last two measured values are equal, and the expected second segment
    ''' is a 1, b 0.
    ''' </summary>
    <Theory>
    <InlineData(New String() {"0.760"}, New String() {"0.750"}, "a1,1.01333|b1,0.00000|Aw1,1.000")>
    <InlineData(New String() {"0.330", "0.900"}, New String() {"0.300", "0.800"}, "a1,1.14000|b1,-0.01200|Aw1,1.000")>
    <InlineData(New String() {"0.330", "0.753", "0.900"}, New String() {"0.330", "0.753", "0.753"}, "a1,1.00000|b1,0.00000|Aw1,0.753|a2,1.00000|b2,0.00000|Aw2,1.000")>
    Public Sub CoefficientsFollowThePoints(std() As String, measured() As String, expected As String)
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       ' A Pwd setting is stored before BtnCal is used and deleted at the end of
                       ' the body, so it does not carry into other tests.
                       SaveSetting(APP_NAME, "SYSTEM", "Pwd", "sst")
                       Using main = MeterFile.ShowMain(), screen = OpenCal(main)
                           SetPoints(screen, std, measured)
                           ' Validation runs on every child control before the calculation, as
                           ' leaving each field would.
                           screen.ValidateChildren()
                           screen.BtnCal.PerformClick()
                           ' Only the a, b and Aw lines of the result text are compared, so any
                           ' other lines it holds do not matter.
                           Dim lines = screen.TxtResult.Lines.Where(Function(l) l.StartsWith("a") OrElse l.StartsWith("b") OrElse l.StartsWith("Aw")).ToArray()
                           Assert.Equal(expected.Split("|"c), lines)
                       End Using
                       DeleteSetting(APP_NAME, "SYSTEM", "Pwd")
                   End Sub, DialogResult.OK, DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub ReferencesThatDoNotRiseAreRefusedBeforeSampling()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCal(main)
                           ' Two equal references do not rise from one point to the next, so Start
                           ' is refused before any point is sampled.
                           SetPoints(screen, {"0.500", "0.500"})
                           Messages.Clear()
                           screen.BtnStartStop.PerformClick()
                           Assert.Equal({My.Resources.MSG_ERROR_STDAW_SET}, Messages.ToArray())
                           ' The button still reads Start, which shows that no sampling began.
                           Assert.Equal(My.Resources.STR_START_BTN, screen.BtnStartStop.Text)
                       End Using
                   End Sub, DialogResult.OK, DialogResult.Yes)
            ' The quick coefficients are the same as in the gain test below, showing that the
            ' refusal wrote nothing to the meter.
            Assert.Equal("0.6,1.02,-0.004,1,0.98,0.02", meter("quick_coefs"))
        End Using
    End Sub

    <Fact>
    Public Sub AGainOutsideTheAlarmRangeIsNotAccepted()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       SaveSetting(APP_NAME, "SYSTEM", "Pwd", "sst")
                       SaveSetting(APP_NAME, "SYSTEM", "SerialNo", "000001")
                       Using main = MeterFile.ShowMain(), screen = OpenCal(main)
                           ' One point with reference 0.900 against a reading of 0.300 gives a
                           ' gain of 0.900/0.300 = 3, which OK must reject.
                           SetPoints(screen, {"0.900"}, {"0.300"})
                           screen.UdSerialNo.Value = 777
                           screen.ValidateChildren()
                           screen.BtnCal.PerformClick()
                           Messages.Clear()
                           screen.BtnOK.PerformClick()
                           Assert.Equal({My.Resources.MSG_ERROR_CELL_DISCONNECT}, Messages.ToArray())
                           Assert.Equal(My.Resources.MSG_ERROR_NOTACCEPT, screen.LblMessage.Text)
                       End Using
                       DeleteSetting(APP_NAME, "SYSTEM", "Pwd")
                   End Sub, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            ' The rejected OK leaves the stored serial at 000001 instead of the 777 typed. It also
            ' leaves the meter's coefficients as they were.
            Assert.Equal("000001", GetSetting(APP_NAME, "SYSTEM", "SerialNo"))
            Assert.Equal("0.6,1.02,-0.004,1,0.98,0.02", meter("quick_coefs"))
        End Using
    End Sub

    <Fact>
    Public Sub ACommentOfOtherCharactersKeepsFocus()
        Using meter As New MeterFile()
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain(), screen = OpenCal(main)
                           ' A hyphen is not among the accepted characters, while a space and an
                           ' underscore are.
                           screen.TxtComment.Text = "Lot-7"
                           Messages.Clear()
                           ' False shows the comment failed validation; one error message is
                           ' raised for it.
                           Assert.False(screen.ValidateChildren())
                           Assert.Equal({My.Resources.MSG_ERROR_DATA}, Messages.ToArray())
                           screen.TxtComment.Text = "Lot 7_b"
                           Assert.True(screen.ValidateChildren())
                       End Using
                   End Sub, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
        End Using
    End Sub

End Class

''' <summary>Compares numbers within a tolerance.</summary>
Public Class ToleranceComparer
    Implements IEqualityComparer(Of Single)
    Private ReadOnly Tolerance As Single
    Public Sub New(tolerance As Single)
        Me.Tolerance = tolerance
    End Sub
    Public Overloads Function Equals(x As Single, y As Single) As Boolean Implements IEqualityComparer(Of Single).Equals
        ' Two values count as equal when they differ by at most Tolerance. This is not transitive,
        ' so the comparer suits element-by-element assertions, not sets.
        Return Math.Abs(x - y) <= Tolerance
    End Function
    Public Overloads Function GetHashCode(obj As Single) As Integer Implements IEqualityComparer(Of Single).GetHashCode
        ' A constant hash keeps any two values that Equals accepts in the same bucket, as hashing
        ' requires. The only cost is speed.
        Return 0
    End Function
End Class
