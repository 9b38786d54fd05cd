' Stand-in for the AW-2 water-activity meter behind the FTD2XX stand-in: a plain device that lets
' the program's code run. Its memory is a text file of key=value lines, named by the environment
' variable AW2_DEVICE (default stubs/aw2-device.txt); it is read when the device is opened and
' written back after each command that changes it. Each frame's BCC is checked and each command
' is answered from the memory, in the field layout the program's parser for it reads.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq

Friend Class Aw2Meter

    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Memory As New Dictionary(Of String, String)

    Public Shared ReadOnly Property MemoryPath As String
        Get
            Dim path As String = Environment.GetEnvironmentVariable("AW2_DEVICE")
            Return If(String.IsNullOrEmpty(path), "stubs/aw2-device.txt", path)
        End Get
    End Property

    Public Shared Function Load() As Aw2Meter
        Dim meter As New Aw2Meter
        For Each line As String In File.ReadAllLines(MemoryPath)
            Dim eq As Integer = line.IndexOf("="c)
            If eq > 0 Then meter.Memory(line.Substring(0, eq)) = line.Substring(eq + 1)
        Next
        Return meter
    End Function

    Private Sub Save()
        File.WriteAllLines(MemoryPath, Memory.Select(Function(kv) kv.Key & "=" & kv.Value))
    End Sub

    ''' <summary>The BCC rule of UsbModule.CalcBcc: the two's complement of the sum of the characters between STX and ETX.</summary>
    Private Shared Function Bcc(ByVal body As String) As String
        Dim sum As Integer = body.Sum(Function(c) AscW(c))
        Return ((256 - sum Mod 256) Mod 256).ToString("X2")
    End Function

    ''' <summary>A reply framed as STX body ETX BCC EOT; no reply at all when body is Nothing.</summary>
    Public Shared Function Frame(ByVal body As String) As String
        If body Is Nothing Then Return ""
        Return ChrW(STX) & body & ChrW(ETX) & Bcc(body) & ChrW(EOT)
    End Function

    ''' <summary>Answers one written frame, STX command ETX BCC EOT, with the reply's body.</summary>
    Public Function Answer(ByVal frameText As String) As String
        Dim s As Integer = frameText.LastIndexOf(ChrW(STX))
        Dim e As Integer = frameText.Length - 4
        If s < 0 OrElse e <= s OrElse frameText(e) <> ChrW(ETX) Then Return Nothing
        Dim cmd As String = frameText.Substring(s + 1, e - s - 1)
        Dim name As String = Left(cmd, 3)
        If frameText.Substring(e + 1, 2) <> Bcc(cmd) Then Return "1" & name
        Dim args() As String = If(cmd.Length > 4, cmd.Substring(4), "").Split(","c)
        Dim reply As String
        Try
            reply = Execute(name, args)
        Catch ex As Exception
            ' What the meter cannot take apart is a format error.
            Return "1" & name
        End Try
        If reply Is Nothing Then Return "9" & name
        Return reply
    End Function

    Private Function Execute(ByVal name As String, ByVal a() As String) As String
        Select Case name
            Case "RID"
                Return "0RID," & Text("version") & "," & LogCount() & "," & Text("measure_mode") & "," &
                    Int("judge_time") & "," & CInt(Num("judge_range") * 10000) & "," & Text("model")
            Case "RCL"
                Return "0RCL," & Now.AddSeconds(Num("clock_offset")).ToString("yyyyMMddHHmmss")
            Case "WCL"
                Dim clock As Date = Date.ParseExact(a(0), "yyyyMMddHHmmss", Inv)
                Return Store("WCL", "clock_offset", CLng((clock - Now).TotalSeconds))
            Case "RLF"
                Return "0RLF," & LogHeader(CInt(a(0)))
            Case "RLG"
                Dim log() As Single = LogValues(CInt(a(0)))
                Return "0RLG" & String.Concat(Enumerable.Range(0, (log.Length - 6) \ 4).Select(Function(i) "," & Record(log, i)))
            Case "ELF"
                For Each key As String In Memory.Keys.Where(Function(k) k.StartsWith("logfile")).ToList()
                    Memory.Remove(key)
                Next
                Save()
                Return "0ELF"
            Case "WMM"
                Memory("measure_mode") = CInt(a(0)).ToString()
                Memory("judge_time") = CInt(a(1)).ToString()
                Memory("judge_range") = Str(CInt(a(2)) / 10000)
                Return Store("WMM", "log_interval", CInt(a(3)))
            Case "WAF"
                Return Store("WAF", "aw_digit", CInt(a(0)))
            Case "WCA"
                Memory("alarm_min") = Str(CInt(a(0)) / 1000)
                Return Store("WCA", "alarm_max", Str(CInt(a(1)) / 1000))
            Case "WCT"
                Return Store("WCT", "temp_range", Str(CInt(a(0)) / 10))
            Case "RNA", "RTA"
                Dim table() As Single = Values(If(name = "RNA", "quick_table", "stability_table"))
                Return "0" & name & "," & Int(If(name = "RNA", "quick_table_type", "stability_table_type")) &
                    String.Concat(Enumerable.Range(0, 5).Select(Function(i) "," & Scaled(table(i * 3), 1000, "0000") & "," &
                    Scaled(table(i * 3 + 1), 100000, "0") & "," & Scaled(table(i * 3 + 2), 100000, "00000000;-0000000")))
            Case "WNA", "WTA"
                Dim key As String = If(name = "WNA", "quick_table", "stability_table")
                Memory(key & "_type") = CInt(a(0)).ToString()
                Return Store(name, key, Coefs(a, 1, 5))
            Case "RCD"
                Return "0RCD," & Int("serial") & "," & CellCoefs("quick") & "," & CellCoefs("stability") & "," &
                    Scaled(Num("measure5min"), 1000, "0") & "," & Scaled(Num("measure_time_value"), 1000, "0") & "," &
                    Scaled(Num("response_adj"), 1000, "0") & "," & Text("comment").PadRight(16) & "," &
                    Text("operator").PadRight(16) & "," & StdAw("quick_std") & "," & StdAw("stability_std")
            Case "WCD", "WHC"
                Return WriteCell(name, a)
            Case "WRA"
                Memory("measure5min") = Str(CInt(a(0)) / 1000)
                Memory("measure_time_value") = Str(CInt(a(1)) / 1000)
                Return Store("WRA", "response_adj", Str(CInt(a(2)) / 1000))
            Case "HCI"
                Return Store("HCI", ModeKey(a(0)) & "_coefs", "1,1,0,1,1,0")
            Case "SCI"
                If a(0) = "1" Then Memory("quick_coefs") = "1,1,0,1,1,0"
                If a(1) = "1" Then Memory("stability_coefs") = "1,1,0,1,1,0"
                If a(2) = "1" Then Memory("measure5min") = "0" : Memory("measure_time_value") = "0" : Memory("response_adj") = "0"
                Save()
                Return "0SCI"
            Case "RMH"
                Return "0RMH," & Scaled(Reading(a(0)), 1000, "0000")
            Case "RCS"
                Return "0RCS," & CellState() & ",0"
            Case "RMM"
                Dim aw As Single = RunAw(a(0))
                Return "0RMM," & Scaled(aw, 1000, "0000") & "," & Scaled(Num("cell_temp"), 10, "000") & "," &
                    Scaled(Num("temp"), 10, "000") & "," & Scaled(aw * 100, 10, "0000")
        End Select
        Return Nothing
    End Function

    ''' <summary>WCD:0-4 and WHC:0-3, the cell's data parts.</summary>
    Private Function WriteCell(ByVal name As String, ByVal a() As String) As String
        Select Case name & a(0)
            Case "WCD0", "WHC0"
                Return Store(name, "serial", CInt(a(1)))
            Case "WCD1", "WCD2"
                Dim mode As String = If(a(0) = "1", "quick", "stability")
                Memory(mode & "_type") = CInt(a(1)).ToString()
                Return Store(name, mode & "_coefs", Coefs(a, 2, 2))
            Case "WHC1"
                Dim written As String = Coefs(a, 3, 2)
                ' A gain outside the alarm range is not accepted.
                If OutsideAlarm(Nums(written)) Then Return "4WHC"
                Memory(ModeKey(a(1)) & "_type") = CInt(a(2)).ToString()
                Return Store(name, ModeKey(a(1)) & "_coefs", written)
            Case "WCD3"
                Memory("measure5min") = Str(CInt(a(1)) / 1000)
                Memory("measure_time_value") = Str(CInt(a(2)) / 1000)
                Memory("response_adj") = Str(CInt(a(3)) / 1000)
                Memory("comment") = a(4).Trim()
                Return Store(name, "operator", a(5).Trim())
            Case "WHC2"
                Memory("comment") = a(1).Trim()
                Return Store(name, "operator", a(2).Trim())
            Case "WCD4"
                Memory("quick_std") = String.Join(",", a.Skip(1).Take(3).Select(Function(v) Str(CInt(v) / 1000)))
                Return Store(name, "stability_std", String.Join(",", a.Skip(4).Take(3).Select(Function(v) Str(CInt(v) / 1000))))
            Case "WHC3"
                Return Store(name, ModeKey(a(1)) & "_std", String.Join(",", a.Skip(2).Take(3).Select(Function(v) Str(CInt(v) / 1000))))
        End Select
        Return Nothing
    End Function

    Private Function Store(ByVal name As String, ByVal key As String, ByVal value As Object) As String
        Memory(key) = CStr(value)
        Save()
        Return "0" & name
    End Function

    Private Shared Function ModeKey(ByVal mode As String) As String
        Return If(CInt(mode) = 0, "quick", "stability")
    End Function

    Private Function Text(ByVal key As String) As String
        Dim value As String = Nothing
        Return If(Memory.TryGetValue(key, value), value, "")
    End Function

    Private Function Num(ByVal key As String) As Single
        Return Single.Parse(Text(key), Inv)
    End Function

    Private Function Int(ByVal key As String) As Integer
        Return CInt(Num(key))
    End Function

    Private Shared Function Nums(ByVal list As String) As Single()
        Return list.Split(","c).Select(Function(v) Single.Parse(v, Inv)).ToArray()
    End Function

    Private Function Values(ByVal key As String) As Single()
        Return Nums(Text(key))
    End Function

    Private Shared Function Str(ByVal value As Single) As String
        Return value.ToString("R", Inv)
    End Function

    Private Shared Function Scaled(ByVal value As Single, ByVal scale As Integer, ByVal format As String) As String
        Return CInt(value * scale).ToString(format, Inv)
    End Function

    ''' <summary>Segments written as Aw×1000, IEEE hex a and IEEE hex b, from field first on, kept as plain numbers.</summary>
    Private Shared Function Coefs(ByVal a() As String, ByVal first As Integer, ByVal count As Integer) As String
        Return String.Join(",", Enumerable.Range(0, count).SelectMany(Function(i) {
            Str(CInt(a(first + i * 3)) / 1000),
            Str(FromHex(a(first + i * 3 + 1))),
            Str(FromHex(a(first + i * 3 + 2)))}))
    End Function

    Private Shared Function FromHex(ByVal hex As String) As Single
        Return BitConverter.ToSingle(BitConverter.GetBytes(Convert.ToUInt32(hex, 16)), 0)
    End Function

    ''' <summary>Line type and two segments (Aw×1000, a×100000, b×100000) of a mode's cell coefficients.</summary>
    Private Function CellCoefs(ByVal mode As String) As String
        Dim c() As Single = Values(mode & "_coefs")
        Return Int(mode & "_type") & String.Concat(Enumerable.Range(0, 2).Select(Function(i) "," & Scaled(c(i * 3), 1000, "0") & "," &
            Scaled(c(i * 3 + 1), 100000, "0") & "," & Scaled(c(i * 3 + 2), 100000, "0")))
    End Function

    Private Function StdAw(ByVal key As String) As String
        Return String.Join(",", Values(key).Select(Function(v) Scaled(v, 1000, "0000")))
    End Function

    ''' <summary>The sample's Aw through the cell's stored coefficients for the mode (0 quick, 1 stability).</summary>
    Private Function Reading(ByVal mode As String) As Single
        Dim c() As Single = Values(ModeKey(mode) & "_coefs")
        Dim raw As Single = Num("sample_aw")
        Dim seg As Integer = If(raw <= c(0), 0, 3)
        Return c(seg + 1) * raw + c(seg + 2)
    End Function

    ''' <summary>Seconds since the cell's run started; negative before it.</summary>
    Private Function RunSeconds() As Double
        Return (Now - Date.ParseExact(Text("run_start"), "yyyyMMddHHmmss", Inv)).TotalSeconds
    End Function

    ''' <summary>0 not running, 1 aging for the first minute, 2 measuring until the run's length has passed.</summary>
    Private Function CellState() As Integer
        Dim t As Double = RunSeconds()
        If t < 0 OrElse t >= Num("run_minutes") * 60 Then Return 0
        Return If(t < 60, 1, 2)
    End Function

    ''' <summary>Aw over the cell's run, moving from run_from_aw toward the sample's reading.</summary>
    Private Function RunAw(ByVal mode As String) As Single
        Dim target As Single = Reading(mode), from As Single = Num("run_from_aw")
        If CellState() = 0 Then Return from
        Return CSng(target + (from - target) * Math.Exp(-RunSeconds() / 90))
    End Function

    ''' <summary>The coefficient alarm: either segment's gain a outside alarm_min..alarm_max.</summary>
    Private Function OutsideAlarm(ByVal coefs() As Single) As Boolean
        Dim lo As Single = Num("alarm_min"), hi As Single = Num("alarm_max")
        Return {coefs(1), coefs(4)}.Any(Function(g) g < lo OrElse g > hi)
    End Function

    Private Function LogCount() As Integer
        Return Memory.Keys.Where(Function(k) k.StartsWith("logfile")).Count()
    End Function

    ''' <summary>Log n: start time, interval, mode, judge time, judge range, digits, then Aw, cell temperature, temperature and humidity of each record.</summary>
    Private Function LogValues(ByVal n As Integer) As Single()
        Return {0!}.Concat(Text("logfile" & n).Split(","c).Skip(1).Select(Function(v) Single.Parse(v, Inv))).ToArray()
    End Function

    Private Shared Function Record(ByVal log() As Single, ByVal i As Integer) As String
        Dim r As Integer = 6 + i * 4
        Return Scaled(log(r), 1000, "0") & "," & Scaled(log(r + 1), 10, "0") & "," & Scaled(log(r + 2), 10, "0") & "," & Scaled(log(r + 3), 10, "0")
    End Function

    ''' <summary>Fields 1 to 33 of RLF, with a closing comma so the last field stands whole.</summary>
    Private Function LogHeader(ByVal n As Integer) As String
        Dim log() As Single = LogValues(n)
        Dim records As Integer = (log.Length - 6) \ 4
        Dim cellTemps = Enumerable.Range(0, records).Select(Function(i) log(6 + i * 4 + 1)).ToArray()
        Dim mode As Integer = CInt(log(2))
        Dim alarm As Boolean = OutsideAlarm(Values(ModeKey(mode.ToString()) & "_coefs"))
        Return String.Join(",", {n.ToString(), Text("logfile" & n).Split(","c)(0).Substring(2), Record(log, records - 1), records.ToString(),
            CellCoefs("quick"), CellCoefs("stability"), Int("serial").ToString(), CInt(log(1)).ToString(), If(alarm, "1", "0"),
            Scaled(cellTemps.Min(), 10, "0"), Scaled(cellTemps.Max(), 10, "0"), If(cellTemps.Max() - cellTemps.Min() > Num("temp_range"), "1", "0"),
            CInt(log(5)).ToString(), mode.ToString(), CInt(log(3)).ToString(), Scaled(log(4), 10000, "0"),
            Scaled(Num("response_adj"), 1000, "0"), Int("cell_type").ToString(), ""})
    End Function

End Class
