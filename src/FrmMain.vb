' Main window of a desktop tool that talks to a measuring meter over USB. It reads the meter's
' identity, clock and list of stored log files, sets the meter's clock, measurement mode and
' display digits, erases its logs, and downloads one log's records into the shared MeasureData
' array before opening the log data screen. Most device operations open the link with
' Comm_DeviceCheck, send one command through a Comm_ function in a loop that retries timeouts up
' to RETRY_MAX, and close the link with Usb_DeviceClose. DeviceInfo is filled by BtnGetInfo_Click
' and feeds the log file grid; a grid click sets LogFileSelect, which the log download then uses.
' Button_Disable or Button_Disable_Except_Start and Button_Enable bracket most operations, because
' Application.DoEvents inside the loops lets clicks through.
Imports System.IO
Imports System.Globalization.CultureInfo
Imports System.Text

Public Class FrmMain

    ''' <summary>
    ''' 1-based index into DeviceInfo.LogFileInfo of the log file last clicked in the grid. Grid row
    ''' 0 maps to 1 because entry 0 of that array is never filled.
    ''' </summary>
    Private LogFileSelect As Integer

    ''' <summary>
    ''' True from the start of Get_LogData_Start until it returns. BtnGetLogData_Click reads it to
    ''' treat a second click as a stop request, and Get_LogData_ErrorStop clears it.
    ''' </summary>
    Private LogDataGetFlag As Boolean
    ''' <summary>
    ''' Raw reply to the RLG command, which SetLogData parses.
    ''' </summary>
    Private LogReceiveData As String

    Private myUsbDeviceCount As Integer

    Sub New()
        ' The culture has to be set before InitializeComponent so that the designer code loads its
        ' localized resources in the chosen culture. On a matching OS the saved language is used.
        ' Otherwise English is forced and saved to the registry, and EnglishOnly later makes
        ' SetLanguage disable the language menu.
        If (CheckOSVersion_Japanese() = True) Then
            Reg_Load_Language()
            My.Application.ChangeUICulture(SetData.Language)
            My.Application.ChangeCulture(SetData.Language)
            SetData.EnglishOnly = False
        Else
            SetData.Language = "en-US"
            Reg_Save_Language()
            My.Application.ChangeUICulture(SetData.Language)
            My.Application.ChangeCulture(SetData.Language)
            SetData.EnglishOnly = True

        End If

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' Queries WMI for Win32_OperatingSystem instances and returns True as soon as any one of them
    ''' reports an OSLanguage of 1041. With no instances, or none that match, it returns False.
    ''' </summary>
    Private Function CheckOSVersion_Japanese() As Boolean
        Dim isJapanese As Boolean = False
        Dim objMng As New System.Management.ManagementClass("Win32_OperatingSystem")
        Dim coll As Management.ManagementObjectCollection = objMng.GetInstances
        For Each objResult As Management.ManagementObject In coll

            If objResult("OSLanguage") = "1041" Then
                isJapanese = True
                Exit For
            End If

        Next
        Return isJapanese
    End Function

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '画面初期設定
        Me.Text = My.Application.Info.ProductName

        ' Load_Registry must run before the controls below are set, because they are filled from
        ' SetData and MakerSetData.
        Load_Registry()

        ' SetLanguage depends on EnglishOnly, which the constructor set.
        SetLanguage()

        ' An empty version and a zero count mean no meter has been read yet. Disp_DeviceInfo hides
        ' the count and clock while the version is empty.
        DeviceInfo.Version = ""
        DeviceInfo.LogFileCount = 0

        ' An AwDispDigit of 0 selects two digits; any other value selects three.
        If MakerSetData.AwDispDigit = 0 Then
            Opt2Digit.Checked = True
        Else
            Opt3Digit.Checked = True
        End If

        ' MeasureMode 0 is the quick mode and leaves the judge time, judge range and log interval
        ' inputs disabled. Any other value selects the stability mode and enables them.
        If SetData.MeasureMode = 0 Then
            OptMeasureMode_Quick.Checked = True
            LblMeasureMode_JudgeTimeTitle.Enabled = False
            UdJudgeTime.Enabled = False
            LblMeasureMode_JudgeTimeUnit.Enabled = False
            LblMeasureMode_JudgeRangeTitle.Enabled = False
            UdJudgeRange.Enabled = False
            LblMeasureMode_LogIntervalTitle.Enabled = False
            UdLogInterval.Enabled = False
            LblMeasureMode_LogIntervalUnit.Enabled = False
        Else
            OptMeasureMode_Stability.Checked = True
            LblMeasureMode_JudgeTimeTitle.Enabled = True
            UdJudgeTime.Enabled = True
            LblMeasureMode_JudgeTimeUnit.Enabled = True
            LblMeasureMode_JudgeRangeTitle.Enabled = True
            UdJudgeRange.Enabled = True
            LblMeasureMode_LogIntervalTitle.Enabled = True
            UdLogInterval.Enabled = True
            LblMeasureMode_LogIntervalUnit.Enabled = True
        End If

        ' UdJudgeTime is set first on purpose. When its value changes, UdJudgeTime_ValueChanged
        ' lowers UdLogInterval.Maximum to JudgeTime × 60, and the check below then clamps the
        ' saved interval against that new maximum.
        UdJudgeTime.Value = SetData.JudgeTime
        UdJudgeRange.Value = SetData.JudgeRange

        ' NumericUpDown.Value throws ArgumentOutOfRangeException above Maximum, so an out-of-range
        ' saved interval is lowered first. For example, a saved 900 with a maximum of 600 becomes
        ' 600, and SetData keeps the lowered value.
        If UdLogInterval.Maximum < SetData.LogInterval Then
            SetData.LogInterval = UdLogInterval.Maximum

        End If

        UdLogInterval.Value = SetData.LogInterval

        ' The maker setup button and its title show only when SystemPassword equals a fixed
        ' literal.
        If SystemPassword = "sst" Then
            BtnMakerSetup.Visible = True
            LblMakerSetupTitle.Visible = True

        Else
            BtnMakerSetup.Visible = False
            LblMakerSetupTitle.Visible = False

        End If

        ' フォルダがない場合は作成する処理
        If System.IO.Directory.Exists(DATA_SAVE_FOLDER) = False Then
            MkDir(DATA_SAVE_FOLDER)
        End If

        ' コマンドライン引数ありの場合はデータファイル保存画面を表示するようにする
        If My.Application.CommandLineArgs.Count > 0 Then
            ' Any command-line argument, whatever its value, opens the data file screen modally
            ' while the main window is still loading. The arguments themselves are not read here.
            FrmFilemanage.ShowDialog()
            FrmFilemanage.Dispose()
        End If

    End Sub

    ' 画面クロージング処理
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing through the Exit button or the title bar both pass through this query, and a No
        ' answer cancels the close.
        Dim ret = DispMessage_Query_ApplicationExit()
        If ret = vbNo Then
            e.Cancel = True
        End If

    End Sub

    ' 言語設定処理
    Private Sub SetLanguage()
        ' 言語項目を視認
        If SetData.EnglishOnly = True Then
            ' 英語のみの場合はメニューは押下できないようにする
            MnuLanguage.Enabled = False
        Else
            MnuLanguage.Enabled = True
        End If

        ' 言語設定によってメニュー項目のチェックマークを設定
        Select Case SetData.Language
            ' Only these two culture names set a check mark. Any other saved value leaves both
            ' items as the designer set them.
            Case "ja-JP"
                MnuLanguage_English.Checked = False
                MnuLanguage_Japanese.Checked = True

            Case "en-US"
                MnuLanguage_Japanese.Checked = False
                MnuLanguage_English.Checked = True

        End Select

    End Sub

    ' 【USB】ボタンクリック
    Private Sub BtnUSB_Click(sender As Object, e As EventArgs) Handles BtnUSB.Click
        ' Each dialog is shown through its default instance and disposed afterwards, so the next
        ' click builds a fresh form.
        FrmUsbConnect.ShowDialog()
        FrmUsbConnect.Dispose()
    End Sub

    ' 【バージョン】ボタンクリック
    Private Sub BtnVersion_Click(sender As Object, e As EventArgs) Handles BtnVersion.Click
        FrmAbout.ShowDialog()
        FrmAbout.Dispose()
    End Sub

    ' 【データ管理】ボタンクリック
    Private Sub BtnFilemanage_Click(sender As Object, e As EventArgs) Handles BtnFileManage.Click
        FrmFilemanage.ShowDialog()
        FrmFilemanage.Dispose()

    End Sub

    ' 【較正】ボタンクリック
    Private Sub BtnCal_Click(sender As Object, e As EventArgs) Handles BtnCal.Click
        ' The calibration choices pop up at the mouse pointer rather than at the button.
        Dim Pos As Point

        Pos = System.Windows.Forms.Cursor.Position

        PopupMenu_Cal.Show(Pos)

    End Sub

    ' ポップアップメニュー Aw較正の場合
    Private Sub ToolStripMenuItem_AwCal_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_AwCal.Click

        FrmCal_Aw.ShowDialog()
        FrmCal_Aw.Dispose()

    End Sub

    ' ポップアップメニュー 応答時間較正の場合
    Private Sub ToolStripMenuItem_ResponseTimeCal_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ResponseTimeCal.Click
        ' Reads the meter's state with the RCS command. The response time calibration screen opens
        ' only when field 1 of the reply is 0; any other value shows a cell connection error.
        Dim ret As EnumCOMM_RESPONSE
        Dim rdt As String
        Dim st() As String
        Dim Check As Integer
        Dim Mode As Integer

        '接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()
        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then  '接続確認OK
            RetryCount = 0
            Do
                Application.DoEvents()
                rdt = ""
                ret = Comm_RCS(rdt)
                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Exit Do
                    End If
                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    ' Field 1 becomes Mode and the first character of field 2 becomes Check, both
                    ' converted implicitly from text.
                    st = rdt.Split(",")
                    Mode = st(1)
                    Check = st(2).Substring(0, 1)
                End If
            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' The link is closed here on every path out of the loop, after success or after the
            ' timeout limit.
            Usb_DeviceClose()

            ' After three timeouts ret is not OK, and neither the screen nor the message shows.
            If ret = EnumCOMM_RESPONSE.COMM_RES_OK AndAlso Mode = 0 Then
                FrmResponseTime.ShowDialog()
                FrmResponseTime.Dispose()
            ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                DispMessage_Error_CellConnect()

            End If
        Else
            Usb_DeviceClose()

        End If

    End Sub

    ' 【セル設定】ボタンクリック
    Private Sub BtnCellManage_Click(sender As Object, e As EventArgs) Handles BtnCellManage.Click
        FrmCellManage.ShowDialog()
        FrmCellManage.Dispose()

    End Sub

    ' 【メーカー設定】ボタンクリック
    Private Sub BtnMakerSetup_Click(sender As Object, e As EventArgs) Handles BtnMakerSetup.Click
        FrmMakerSetup.ShowDialog()
        FrmMakerSetup.Dispose()

    End Sub

    ' オプションボタン「クイック」チェック切り替え
    Private Sub OptMeasureMode_Quick_CheckedChanged(sender As Object, e As EventArgs) Handles OptMeasureMode_Quick.CheckedChanged
        If OptMeasureMode_Quick.Checked = True Then
            LblMeasureMode_JudgeTimeTitle.Enabled = False
            UdJudgeTime.Enabled = False
            LblMeasureMode_JudgeTimeUnit.Enabled = False
            LblMeasureMode_JudgeRangeTitle.Enabled = False
            UdJudgeRange.Enabled = False
            LblMeasureMode_LogIntervalTitle.Enabled = False
            UdLogInterval.Enabled = False
            LblMeasureMode_LogIntervalUnit.Enabled = False
        End If

    End Sub

    ' オプションボタン「安定性優先」チェック切り替え
    Private Sub OptMeasureMode_Stability_CheckedChanged(sender As Object, e As EventArgs) Handles OptMeasureMode_Stability.CheckedChanged
        If OptMeasureMode_Stability.Checked Then
            LblMeasureMode_JudgeTimeTitle.Enabled = True
            UdJudgeTime.Enabled = True
            LblMeasureMode_JudgeTimeUnit.Enabled = True
            LblMeasureMode_JudgeRangeTitle.Enabled = True
            UdJudgeRange.Enabled = True
            LblMeasureMode_LogIntervalTitle.Enabled = True
            UdLogInterval.Enabled = True
            LblMeasureMode_LogIntervalUnit.Enabled = True
        End If

    End Sub

    ' 測定モード時間が変わった場合の処理
    Private Sub UdJudgeTime_ValueChanged(sender As Object, e As EventArgs) Handles UdJudgeTime.ValueChanged
        ' The log interval may not exceed judge time × 60. For a judge time of 5 the maximum
        ' becomes 300, so an interval of 600 is first cut to 300 and then the maximum is set.
        Dim maximumvalue As Integer

        maximumvalue = CInt(UdJudgeTime.Value * 60)

        'ログ間隔（秒）の設定
        If UdLogInterval.Value > maximumvalue Then
            UdLogInterval.Value = maximumvalue

        End If

        'ログ間隔（秒）の最大値
        UdLogInterval.Maximum = maximumvalue

    End Sub

    ' 2桁の表示フォーマット選択
    Private Sub Opt2Digit_CheckedChanged(sender As Object, e As EventArgs) Handles Opt2Digit.CheckedChanged
        ' Only the in-memory setting changes here. The registry and the meter are updated by
        ' BtnSetDispDigit.
        MakerSetData.AwDispDigit = 0

    End Sub

    ' 3桁の表示フォーマット選択
    Private Sub Opt3Digit_CheckedChanged(sender As Object, e As EventArgs) Handles Opt3Digit.CheckedChanged
        MakerSetData.AwDispDigit = 1

    End Sub

    ' 値表示桁数設定保存処理
    Private Sub BtnSetDispDigit_Click(sender As Object, e As EventArgs) Handles BtnSetDispDigit.Click
        ' 設定情報を書き込む処理
        Reg_Save_MakerSetup_AwDispDigit()

        ' The registry is written before the meter is contacted, so the saved setting changes even
        ' when Set_AwDispDigit cannot reach the meter.
        Button_Disable()

        Call Set_AwDispDigit()

        Button_Enable()

    End Sub

    ' 【測定モード・時間設定】ボタンクリック
    Private Sub BtnMeasureModeSet_Click(sender As Object, e As EventArgs) Handles BtnMeasureModeSet.Click

        ' The screen values are copied into SetData and saved to the registry before
        ' Set_MeasureMode sends them with WMM, so they stay saved even if the send fails.
        If OptMeasureMode_Quick.Checked = True Then
            SetData.MeasureMode = 0

        Else
            SetData.MeasureMode = 1

        End If
        SetData.JudgeTime = UdJudgeTime.Value
        SetData.JudgeRange = UdJudgeRange.Value
        SetData.LogInterval = UdLogInterval.Value
        Reg_Save_Setup()

        Button_Disable()

        Call Set_MeasureMode()

        ' Aw calibration stays disabled after a mode change until BtnGetInfo_Click reads the meter
        ' again and re-enables it.
        ToolStripMenuItem_AwCal.Enabled = False

        Usb_DeviceClose()

        Button_Enable()

    End Sub

    ' 【終了】ボタンクリック
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        Me.Close()

    End Sub

    'タイマーイベント
    Private Sub TmrCommTimeout_Tick(sender As Object, e As EventArgs) Handles TmrCommTimeout.Tick
        ' The timer stops itself after raising CommTimeoutFlag, so each start gives a single
        ' timeout signal.
        CommTimeoutFlag = True
        TmrCommTimeout.Stop()

    End Sub

    ' 【機器情報取得】ボタンクリック
    Private Sub BtnGetInfo_Click(sender As Object, e As EventArgs) Handles BtnGetInfo.Click
        ' Reads the meter in three stages over one link: RID for identity and settings, RCL for
        ' the clock, then RLF once per stored log file to fill DeviceInfo.LogFileInfo.
        ' Disp_LogFileList then fills the grid. Button_Disable does not touch the erase and log
        ' data buttons, so they are switched off here; Button_Enable and a grid click offer them
        ' again.
        Dim ret As EnumCOMM_RESPONSE
        Dim rid As String
        Dim rcl As String
        Dim rlf As String
        Dim st() As String
        Dim Id As Integer
        Dim Year As Integer
        Dim Mon As Integer
        Dim Day As Integer
        Dim Hour As Integer
        Dim Min As Integer
        Dim Sec As Integer

        Button_Disable()

        Call Disp_DeviceInfo_Clear()

        BtnGetLogData.Enabled = False
        BtnLogErase.Enabled = False
        ToolStripMenuItem_AwCal.Enabled = False

        '接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then  '接続確認OK

            ' 識別コマンド受信（RID）
            RetryCount = 0
            Do
                Application.DoEvents()
                rid = ""
                ret = Comm_RID(rid)

                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount += 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Usb_DeviceClose()
                        Button_Enable()
                        Exit Sub
                    End If

                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    st = rid.Split(",")

                    ' 受信した内容が不正な値の場合はエラーとする
                    If UBound(st) <> 6 Then
                        DispMessage_Error_Info()

                        Usb_DeviceClose()

                        Button_Enable()

                        Exit Sub
                    End If

                    If Trim(st(6).Substring(0, 3)) <> "AW2" Then
                        DispMessage_Error_Info()
                        Usb_DeviceClose()
                        Button_Enable()
                        Exit Sub
                    End If

                    ' Fields 1 to 5 give the version, which gets a V prefix, then the log file
                    ' count, measure mode, judge time and judge range. The range arrives scaled by
                    ' 10000, so 25 becomes 0.0025.
                    Id = st(0).Substring(1, 1)
                    DeviceInfo.Version = "V" & st(1)
                    DeviceInfo.LogFileCount = st(2)
                    DeviceInfo.MeasureMode = st(3)
                    DeviceInfo.JudgeTime = st(4)
                    DeviceInfo.JudgeRange = st(5) / 10000

                End If

            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' 時計読み取りコマンド送信（RCL）
            RetryCount = 0
            ' A clock timeout after RETRY_MAX tries ends only this loop. The basic information is
            ' still shown and the log files are still read.
            Do
                Application.DoEvents()
                rcl = ""
                ret = Comm_RCL(rcl)
                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Exit Do
                    End If

                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    ' Field 1 holds the clock as 14 digits in year, month, day, hour, minute,
                    ' second order with a four-digit year. It is sliced at fixed offsets 0, 4, 6,
                    ' 8, 10 and 12 and formatted with CLOCK_DATETIME_FORMAT.
                    st = rcl.Split(",")
                    Id = st(0).Substring(1, 1)
                    Year = st(1).Substring(0, 4)
                    Mon = st(1).Substring(4, 2)
                    Day = st(1).Substring(6, 2)
                    Hour = st(1).Substring(8, 2)
                    Min = st(1).Substring(10, 2)
                    Sec = st(1).Substring(12, 2)
                    DeviceInfo.Clock = New Date(Year, Mon, Day, Hour, Min, Sec).ToString(My.Resources.CLOCK_DATETIME_FORMAT)

                End If

            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' 機器情報画面表示（基本情報のみ）
            Call Disp_DeviceInfo()

            ' Aw calibration is enabled once identity and clock have been read, even when the
            ' meter holds no log files.
            ToolStripMenuItem_AwCal.Enabled = True

            ' ログファイル数が０の時はログファイル情報取得処理は行わない
            If DeviceInfo.LogFileCount = 0 Then

                Usb_DeviceClose()

                Button_Enable()

                Exit Sub

            End If

            ' ログファイル情報配列の初期化
            ReDim DeviceInfo.LogFileInfo(DeviceInfo.LogFileCount)
            ' ログデータ読み取りカウントの初期化
            LogDataGetCount = 0

            ' ログファイル情報取得の進捗設定
            LblMessage.Text = My.Resources.MSG_EXEC_LOGFILE_DOWNLOAD

            ' The ReDim above makes LogFileCount + 1 entries, so files are addressed from 1 to
            ' LogFileCount and entry 0 stays unused. The progress bar counts the same range, and
            ' TmrTick repaints it from LogDataGetCount.
            PrgDataGetCount.Maximum = DeviceInfo.LogFileCount
            PrgDataGetCount.Value = 0
            PnlProgress.Visible = True
            TmrTick.Start()
            PnlProgress.BringToFront()

            ' ログファイル情報取得コマンド送信（RLF）
            For ii As Integer = 1 To DeviceInfo.LogFileCount
                ' Each file starts a fresh retry count. After RETRY_MAX timeouts the inner loop
                ' ends and the next file is requested.
                RetryCount = 0

                Do
                    rlf = ""
                    ret = Comm_RLF(ii, rlf)
                    If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                        RetryCount = RetryCount + 1
                        If RetryCount >= RETRY_MAX Then
                            Exit Do
                        End If

                    ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then

                        Try
                            ' RLF reply fields are: 2, the measure time as 12 digits yymmddhhmmss
                            ' with 2000 added to the year; 3, cell Aw ÷1000; 4 to 6, cell
                            ' temperature, temperature and humidity ÷10; 7, record count; 8 to 14
                            ' and 15 to 21, a line type and two coefficient sets (Aw ÷1000, a and
                            ' b ÷100000); then serial number, interval, alarm, cell temperature
                            ' limits ÷10, error, digit setting, mode, judge time, range ÷10000,
                            ' response time adjustment ÷1000 and cell type. For example, 652
                            ' becomes 0.652 and 12345 becomes 0.12345.
                            st = rlf.Split(",")
                            With DeviceInfo.LogFileInfo(ii)

                                Year = st(2).Substring(0, 2) + 2000
                                Mon = st(2).Substring(2, 2)
                                Day = st(2).Substring(4, 2)
                                Hour = st(2).Substring(6, 2)
                                Min = st(2).Substring(8, 2)
                                Sec = st(2).Substring(10, 2)

                                .LogFileData.MeasureDateTime = New Date(Year, Mon, Day, Hour, Min, Sec)
                                .LogFileData.CellAw = CSng(st(3)) / 1000
                                .LogFileData.CellTemp = CSng(st(4)) / 10
                                .LogFileData.Temp = CSng(st(5)) / 10
                                .LogFileData.Humi = CSng(st(6)) / 10
                                .LogFileData.LogDataCount = st(7)
                                .LogFileData.Quick_LineType = st(8)
                                ' ReDim(2) makes three entries, of which only 0 and 1 are filled
                                ' from the reply.
                                ReDim .LogFileData.Quick_Coefs(2)
                                .LogFileData.Quick_Coefs(0).Aw = CSng(st(9)) / 1000
                                .LogFileData.Quick_Coefs(0).a = CSng(st(10)) / 100000
                                .LogFileData.Quick_Coefs(0).b = CSng(st(11)) / 100000
                                .LogFileData.Quick_Coefs(1).Aw = CSng(st(12)) / 1000
                                .LogFileData.Quick_Coefs(1).a = CSng(st(13)) / 100000
                                .LogFileData.Quick_Coefs(1).b = CSng(st(14)) / 100000
                                .LogFileData.Stability_LineType = st(15)
                                ReDim .LogFileData.Stability_Coefs(2)
                                .LogFileData.Stability_Coefs(0).Aw = CSng(st(16)) / 1000
                                .LogFileData.Stability_Coefs(0).a = CSng(st(17)) / 100000
                                .LogFileData.Stability_Coefs(0).b = CSng(st(18)) / 100000
                                .LogFileData.Stability_Coefs(1).Aw = CSng(st(19)) / 1000
                                .LogFileData.Stability_Coefs(1).a = CSng(st(20)) / 100000
                                .LogFileData.Stability_Coefs(1).b = CSng(st(21)) / 100000
                                .LogFileData.SerialNo = st(22)
                                .LogFileData.LogInterval = st(23)
                                .LogFileData.CellCoefs_Alarm = st(24)
                                .LogFileData.CellTemp_Min = CSng(st(25)) / 10
                                .LogFileData.CellTemp_Max = CSng(st(26)) / 10
                                .LogFileData.CellTemp_Error = st(27)
                                .LogFileData.AwDispDigit = st(28)
                                .LogFileData.MeasureMode = st(29)
                                .LogFileData.JudgeTime = st(30)
                                .LogFileData.JudgeRange = CSng(st(31)) / 10000
                                .LogFileData.ResponseTimeAdjValue = CSng(st(32)) / 1000
                                .LogFileData.CellType = st(33)

                            End With

                            ' ログファイル情報取得ーカウントアップ
                            LogDataGetCount = ii

                        Catch ex As Exception
                            ' Any conversion failure in this reply appends the raw reply to the
                            ' error log, tells the user and abandons the whole read, so the grid
                            ' stays empty.
                            TmrTick.Stop()
                            PnlProgress.Visible = False

                            Call ErrorLogFile_Save(rlf)

                            DispMessage_Error_LogFile()

                            Usb_DeviceClose()

                            Button_Enable()

                            Exit Sub
                        End Try

                    End If
                Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK
            Next
            ' The grid is filled only after every file has been requested.
            TmrTick.Stop()
            PnlProgress.Visible = False

            ' ログ情報表示
            Call Disp_LogFileList()

        End If

        Usb_DeviceClose()

        Button_Enable()

    End Sub

    ' 【ログ消去】ボタンクリック
    Private Sub BtnLogErase_Click(sender As Object, e As EventArgs) Handles BtnLogErase.Click
        ' Asks for confirmation, then sends ELF. After the reply it re-reads the meter through
        ' BtnGetInfo_Click so the screen shows the emptied log. PnlMessage covers the screen while
        ' this runs.
        Dim ret As EnumCOMM_RESPONSE
        Dim rdt As String
        Dim st() As String
        Dim Id As Integer

        Dim msg As MsgBoxResult = DispMessage_Query_LogFileErase()
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        PnlMessage.Visible = True
        PnlMessage.BringToFront()

        Button_Disable()

        Call Disp_DeviceInfo_Clear()

        ' Button_Disable leaves the erase button alone, so it is switched off explicitly.
        BtnLogErase.Enabled = False

        '接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then  '接続確認OK

            ' ログ消去コマンド受信（ELF）
            RetryCount = 0
            Do
                Application.DoEvents()
                rdt = ""
                ret = Comm_ELF(rdt)
                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Exit Do
                    End If
                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    st = rdt.Split(",")
                    ' The second character of the first field is a status code. It is compared
                    ' with the numeric value of COMM_RES_OK, and COMM_RES_ERROR_NOTACCEPT means the
                    ' erase failed.
                    Id = st(0).Substring(1, 1)
                    Select Case Id
                        Case EnumCOMM_RESPONSE.COMM_RES_OK
                            Call DispMessage_Finish_LogFileErase()

                        Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                            Call DispMessage_Error_LogFileErase()

                    End Select

                End If

            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' The link is closed before BtnGetInfo_Click, which opens its own link with
            ' Comm_DeviceCheck and ends by closing it and calling Button_Enable. The close and
            ' enable below then run again on an already closed link.
            Usb_DeviceClose()

            ' 機器情報再読み込み
            BtnGetInfo_Click(sender, e)

        End If

        PnlMessage.Visible = False

        Call Usb_DeviceClose()

        Button_Enable()

    End Sub

    ' 【時計設定】ボタンクリック
    Private Sub BtnSetClock_Click(sender As Object, e As EventArgs) Handles BtnSetClock.Click
        ' Sends WCL, then reads the clock back with RCL so that the displayed clock comes from the
        ' meter itself.
        Dim ret As EnumCOMM_RESPONSE
        Dim rdt As String
        Dim st() As String
        Dim Id As Integer
        Dim Year As Integer
        Dim Mon As Integer
        Dim Day As Integer
        Dim Hour As Integer
        Dim Min As Integer
        Dim Sec As Integer

        Button_Disable()

        ' 接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then  '接続確認OK

            ' 時計設定コマンド受信（WCL）
            RetryCount = 0
            Do
                Application.DoEvents()
                rdt = ""
                ret = Comm_WCL(rdt)
                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Exit Do
                    End If
                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    DispMessage_Finish_SetClock()

                Else
                    ' A rejected setting ends the loop; the clock is then read back as it is.
                    DispMessage_Error_SetClock()
                    Exit Do
                End If

            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' 時計読み取りコマンド送信（RCL）
            RetryCount = 0
            Do
                Application.DoEvents()
                rdt = ""
                ret = Comm_RCL(rdt)
                If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Exit Do
                    End If
                ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    st = rdt.Split(",")
                    Id = st(0).Substring(1, 1)
                    Year = st(1).Substring(0, 4)
                    Mon = st(1).Substring(4, 2)
                    Day = st(1).Substring(6, 2)
                    Hour = st(1).Substring(8, 2)
                    Min = st(1).Substring(10, 2)
                    Sec = st(1).Substring(12, 2)
                    DeviceInfo.Clock = New Date(Year, Mon, Day, Hour, Min, Sec).ToString(My.Resources.CLOCK_DATETIME_FORMAT)
                Else
                    ' An RCL reply other than OK or timeout is reported with the clock-setting
                    ' error message.
                    DispMessage_Error_SetClock()
                    Exit Do
                End If

            Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

            ' 機器情報画面表示（基本情報のみ）
            Call Disp_DeviceInfo()

        End If

        PnlMessage.Visible = False

        Usb_DeviceClose()

        Button_Enable()

    End Sub

    ' 【ログデータ取得】ボタンクリック
    Private Sub BtnGetLogData_Click(sender As Object, e As EventArgs) Handles BtnGetLogData.Click
        ' The same button starts and stops a download. Button_Disable_Except_Start leaves it
        ' enabled, so a click delivered while the download pumps messages with
        ' Application.DoEvents re-enters here with LogDataGetFlag set. That click takes the stop
        ' branch, which sends NAK and sets CommCancelFlag.
        Dim ret As EnumCOMM_RESPONSE

        Button_Disable_Except_Start()

        If LogDataGetFlag = True Then
            Get_LogData_UserStop()

            BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

            CommCancelFlag = True

        Else
            BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_STOP

            ret = Get_LogData_Start()
            ' Only a download reported as COMM_RES_OK opens the log data screen.
            If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START
                Button_Enable()

                FrmLogData.ShowDialog()
                FrmLogData.Dispose()

            Else
                BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

            End If
        End If

        Button_Enable()

    End Sub


    'エラー内容を記録
    Private Sub ErrorLogFile_Save(rdt As String)
        ' Appends one line to ERROR_LOG_FILE in Shift-JIS: the current time as yyyy/MM/dd
        ' HH:mm:ss, a comma, then the raw reply. The append flag makes OpenTextFileWriter create
        ' the file when it is missing.
        Dim ErrWriter As StreamWriter
        ErrWriter = My.Computer.FileSystem.OpenTextFileWriter(ERROR_LOG_FILE, True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        ErrWriter.WriteLine(Now().ToString("yyyy/MM/dd HH:mm:ss") & "," & rdt)
        ErrWriter.Flush()
        ErrWriter.Close()
    End Sub

    'ログファイル一覧セルクリックイベント
    Private Sub DgvLogFile_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvLogFile.CellClick

        ' Disp_LogFileList clears CurrentCell, so a click that leaves no current cell has nothing
        ' to act on.
        If IsNothing(DgvLogFile.CurrentCell) = True Then
            Exit Sub
        End If

        ' Grid row 0 shows file 1, hence the +1. MeasureData is sized to the file's record count
        ' so SetLogData can fill indexes 0 to count − 1; a count of 0 gives an empty array.
        LogFileSelect = DgvLogFile.CurrentCell.RowIndex + 1

        LogFileInfo = DeviceInfo.LogFileInfo(LogFileSelect)
        ReDim MeasureData(LogFileInfo.LogFileData.LogDataCount - 1)

        '行選択の差し色を変える
        If LogFileInfo.LogFileData.MeasureMode = 0 Then
            ' The selection color marks the file's mode: blue for quick (0) and green otherwise.
            DgvLogFile.DefaultCellStyle.SelectionBackColor = Color.Blue
        Else
            DgvLogFile.DefaultCellStyle.SelectionBackColor = Color.Green

        End If

        'ログデータ一覧を使用可とする
        BtnGetLogData.Enabled = True

    End Sub

    ' 機器情報の表示内容をクリアする処理
    Private Sub Disp_DeviceInfo_Clear()

        ' 情報表示
        DeviceInfo.Version = ""
        ' A zero LogFileCount also makes Button_Enable keep erase disabled until the meter is read
        ' again.
        DeviceInfo.LogFileCount = 0
        DeviceInfo.Clock = ""

        LblVersion.Text = ""
        LblLogFileCount.Text = ""
        LblJudgeTime.Text = ""
        LblJudgeRange.Text = ""
        LblClock.Text = ""

        'ログファイル一覧の表示
        DgvLogFile.Rows.Clear()

    End Sub

    '基本情報の表示
    Private Sub Disp_DeviceInfo()

        ' 表示内容設定
        LblVersion.Text = DeviceInfo.Version

        ' 画面表示整形
        ' Verが空の場合は対象のデバイスは接続されていないことになるので、
        ' ログファイル数と時計は表示しない
        If DeviceInfo.Version <> "" Then

            ' An empty version means no meter was read, so the count and clock stay blank.
            LblLogFileCount.Text = DeviceInfo.LogFileCount.ToString
            LblClock.Text = DeviceInfo.Clock

        End If

        ' 測定モード
        If DeviceInfo.MeasureMode = 0 Then
            ' Judge time and range show only for a non-zero measure mode. The range prints with
            ' four decimals, so 0.01 shows as 0.0100.
            LblJudgeTitle.Visible = False
            LblJudgeTimeTitle.Visible = False
            LblJudgeTime.Visible = False
            LblJudgeTimeUnit.Visible = False
            LblJudgeRangeTitle.Visible = False
            LblJudgeRange.Visible = False
        Else
            LblJudgeTitle.Visible = True
            LblJudgeTimeTitle.Visible = True
            LblJudgeTime.Visible = True
            LblJudgeTimeUnit.Visible = True
            LblJudgeRangeTitle.Visible = True
            LblJudgeRange.Visible = True
            LblJudgeTime.Text = DeviceInfo.JudgeTime.ToString
            LblJudgeRange.Text = DeviceInfo.JudgeRange.ToString("0.0000")

        End If

    End Sub

    ' ログファイル一覧の表示
    Private Sub Disp_LogFileList()
        Dim AwString As String

        If DeviceInfo.LogFileCount > 0 Then

            ' Rows are numbered from 1 to match the array entries. Each file's Aw is formatted
            ' with that file's own digit setting from its RLF reply, not with the setting on this
            ' screen.
            For ii As Integer = 1 To UBound(DeviceInfo.LogFileInfo)
                With DeviceInfo.LogFileInfo(ii)
                    If .LogFileData.AwDispDigit = 0 Then
                        AwString = .LogFileData.CellAw.ToString(AW_FORMAT_2DIGIT)

                    Else
                        AwString = .LogFileData.CellAw.ToString(AW_FORMAT_3DIGIT)

                    End If

                    DgvLogFile.Rows.Add(ii _
                        , .LogFileData.MeasureDateTime.ToString(My.Resources.LOGFILE_DATETIME_FORMAT) _
                        , .LogFileData.SerialNo.ToString(SERIAL_NO_FORMAT) _
                        , AwString)
                End With

            Next

            ' カレントセルを選択するとデータグリッドが１行選択状態になるので
            ' ユーザーが初期選択されたと誤認する可能性が高いため、処理としては
            ' 加えていないがカレントセルをクリアする
            DgvLogFile.CurrentCell = Nothing

        End If

    End Sub

    'ログデータ取得開始
    Private Function Get_LogData_Start() As EnumCOMM_RESPONSE
        ' Downloads the selected file's records with one RLG command and parses them into
        ' MeasureData through SetLogData. The returned code decides in the caller whether the log
        ' data screen opens. Every exit path closes the link and clears LogDataGetFlag.
        Dim ret As EnumCOMM_RESPONSE
        Dim Id As Integer

        LogDataGetFlag = True

        ' 接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret <> EnumCOMM_RESPONSE.COMM_RES_OK Then  '接続確認OK
            ret = EnumCOMM_RESPONSE.COMM_RES_IO_ERROR

            Usb_DeviceClose()

            LogDataGetFlag = False

            Return ret

        End If

        ' ログファイル情報配列の初期化
        LogDataGetCount = 0

        ' ログファイル情報取得の進捗設定
        LblMessage.Text = My.Resources.MSG_GET_LOG_DATA

        ' The progress maximum is the record count that RLF reported for the selected file, so the
        ' bar counts records received.
        PrgDataGetCount.Maximum = DeviceInfo.LogFileInfo(LogFileSelect).LogFileData.LogDataCount

        Disp_Progress()

        PnlProgress.Visible = True
        TmrTick.Start()
        PnlProgress.BringToFront()

        ' ログデータ取得コマンド送信（RLG）
        ret = Comm_RLG(LogFileSelect, LogReceiveData)

        Select Case ret
            Case EnumCOMM_RESPONSE.COMM_RES_OK
                ' The status code is the second character of the first field. A code other than
                ' the value of COMM_RES_OK or COMM_RES_ERROR_NOTACCEPT falls through to parsing.
                Id = LogReceiveData.Split(",")(0).Substring(1, 1)
                Select Case Id
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        ' データ数をセット
                        PrgDataGetCount.Value = DeviceInfo.LogFileInfo(LogFileSelect).LogFileData.LogDataCount

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        TmrTick.Stop()
                        PnlProgress.Visible = False

                        DispMessage_Error_GetLog()

                        BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

                        ' Returns that code to the caller, which then does not open the log data
                        ' screen.
                        ret = Id

                        Usb_DeviceClose()

                        LogDataGetFlag = False

                        Return ret

                End Select

            Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                ' When the user pressed stop, CommCancelFlag is already set and
                ' Get_LogData_UserStop has already sent NAK and informed the user, so the timeout
                ' message and a second stop are skipped.
                If CommCancelFlag = False Then
                    DispMessage_Error_CommTimeout()
                    Call Get_LogData_ErrorStop()
                End If

                BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

                Usb_DeviceClose()

                LogDataGetFlag = False

                Return ret

            Case EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
                Call DispMessage_Error_CommIo()
                Call Get_LogData_ErrorStop()

                BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

                Usb_DeviceClose()

                LogDataGetFlag = False

                Return ret

            Case Else
                Call Get_LogData_ErrorStop()

                BtnGetLogData.Text = My.Resources.LABEL_GET_LOGDATA_START

                Usb_DeviceClose()

                LogDataGetFlag = False

                Return ret

        End Select

        ' ログデータ受信した場合
        LblMessage.Text = My.Resources.MSG_DATA_PROCESSING

        LblMessage.Update()
        Application.DoEvents()

        ' The maximum is reset from LogFileInfo, the entry taken when the grid row was clicked.
        PrgDataGetCount.Maximum = LogFileInfo.LogFileData.LogDataCount

        ret = SetLogData(LogReceiveData)

        TmrTick.Stop()
        PnlProgress.Visible = False

        If ret = EnumCOMM_RESPONSE.COMM_RES_CANCEL Then
            DispMessage_Error_LogData()
            ret = EnumCOMM_RESPONSE.COMM_RES_ERROR_DATA

            Call Usb_DeviceClose()

            LogDataGetFlag = False

            Return ret

        End If

        Call Usb_DeviceClose()

        LogDataGetFlag = False

        Return ret

    End Function

    'ログデータ取得中止
    Private Sub Get_LogData_UserStop()

        ' Refresh paints the cancel message at once, because the handler does not return to the
        ' message loop until the stop finishes.
        LblMessage.Text = My.Resources.MSG_GET_LOG_CANCEL
        LblMessage.Refresh()

        Call Get_LogData_ErrorStop()

        Call DispMessage_Info_LogGetStop()

    End Sub

    'ログデータ取得中断処理
    Private Sub Get_LogData_ErrorStop()
        ' Stops a download in progress. It sends a single NAK character to interrupt the meter and
        ' marks the transfer cancelled. It then reads and discards buffered input until Receive
        ' reports nothing left, so leftover bytes cannot reach the next command.
        Dim ReadString As String
        Dim Size As Integer

        ' 中断コードを送って通信を中断する
        Usb.Send(ChrW(NAK))

        CommCancelFlag = True

        LogDataGetFlag = False

        Do
            '受信バッファをクリア
            ReadString = ""
            Size = Usb.Receive(ReadString)
        Loop Until Size <= 0

        PnlProgress.Visible = False

        Usb.DeviceClose()

    End Sub

    ''' <summary>
    ''' Parses the RLG reply into MeasureData. Field 0 is a header, and each record takes four
    ''' fields: Aw ÷1000, then cell temperature, temperature and humidity ÷10. No time is sent per
    ''' record; each record gets the file's start time plus LogInterval seconds per step. Returns 0
    ''' on success and −1 when any field fails to convert.
    ''' </summary>
    Private Function SetLogData(ByVal dt As String) As Integer
        Dim i As Integer
        Dim fields() As String
        Dim MaxNo As Integer
        Dim RecordDateTime As DateTime

        RecordDateTime = New DateTime(LogFileInfo.LogFileData.MeasureDateTime.Ticks)

        fields = dt.Split(",")

        MaxNo = UBound(fields)
        ' The final field carries four trailing characters that are cut off before conversion.
        fields(MaxNo) = fields(MaxNo).Substring(0, Len(fields(MaxNo)) - 4)

        Try
            LogDataGetCount = 0
            ' With three records the reply has 13 fields, so MaxNo = 12 and 12 / 4 − 1 = 2, and i
            ' runs from 0 to 2. Record 2 reads fields 9 to 12.
            For i = 0 To (MaxNo / 4) - 1
                Application.DoEvents()

                ' データ取込数をカウントアップする
                LogDataGetCount = LogDataGetCount + 1

                With MeasureData(i)
                    .MeasureDateTime = RecordDateTime

                    .CellAw = CSng(fields(i * 4 + 1)) / 1000
                    .CellTemp = CSng(fields(i * 4 + 2)) / 10
                    .Temp = CSng(fields(i * 4 + 3)) / 10
                    .Humi = CSng(fields(i * 4 + 4)) / 10

                    ' With a start of 10:00:00 and an interval of 30, the records are stamped
                    ' 10:00:00, 10:00:30, 10:01:00 and so on.
                    RecordDateTime = RecordDateTime.AddSeconds(LogFileInfo.LogFileData.LogInterval)
                End With

                PrgDataGetCount.Value = LogDataGetCount

            Next

            Application.DoEvents()

            SetLogData = 0

        Catch ex As Exception
            SetLogData = -1
            Exit Function
        End Try

    End Function

    '指定された番号（Index）のログファイルNoへのコントロール参照
    Private Function LblLogFileNo(ByVal Index As Short) As System.Windows.Forms.Label
        ' Finds a control by a composed name, so index 3 looks up LblLogFileNo_3. A missing name
        ' gives Nothing.
        Return CType(FindControlByFieldNames("LblLogFileNo_" & Index.ToString), Label)
    End Function

    '指定された番号（Index）の測定日時へのコントロール参照
    Private Function LblMeasureDateTime(ByVal Index As Short) As System.Windows.Forms.Label
        Return CType(FindControlByFieldNames("LblMeasureDateTime_" & Index.ToString), Label)
    End Function

    '指定された番号（Index）のシリアルNoへのコントロール参照
    Private Function LblSerialNo(ByVal Index As Short) As System.Windows.Forms.Label
        Return CType(FindControlByFieldNames("LblSerialNo_" & Index.ToString), Label)
    End Function

    '指定された番号（Index）の測定値へのコントロール参照
    Private Function LblMeasureValue(ByVal Index As Short) As System.Windows.Forms.Label
        Return CType(FindControlByFieldNames("LblMeasureValue_" & Index.ToString), Label)
    End Function

    ''' <summary>
    ''' Searches only instance members declared on this form, public or not. A property of that name
    ''' wins over a field of that name, and when neither exists Nothing is returned.
    ''' </summary>
    Public Function FindControlByFieldNames(ByVal name As String) As Object

        Dim type As Type = Me.GetType()

        ' フィールド情報を取得
        Dim fieldInfo As System.Reflection.FieldInfo = type.GetField(name, System.Reflection.BindingFlags.DeclaredOnly _
                                                                        Or System.Reflection.BindingFlags.NonPublic _
                                                                        Or System.Reflection.BindingFlags.Public _
                                                                        Or System.Reflection.BindingFlags.Instance)

        ' プロパティ情報を取得
        Dim propertyInfo As System.Reflection.PropertyInfo = type.GetProperty(name, System.Reflection.BindingFlags.DeclaredOnly _
                                                                        Or System.Reflection.BindingFlags.NonPublic _
                                                                        Or System.Reflection.BindingFlags.Public _
                                                                        Or System.Reflection.BindingFlags.Instance)
        ' プロパティを優先
        If propertyInfo IsNot Nothing Then
            Return propertyInfo.GetValue(Me, Nothing)
        ElseIf fieldInfo Is Nothing Then
            Return Nothing
        End If

        Return fieldInfo.GetValue(Me)

    End Function

    ' ボタンの使用可否にタイトルラベルを連動させる処理群
    Private Sub BtnExit_EnabledChanged(sender As Object, e As EventArgs) Handles BtnExit.EnabledChanged
        ' Each title label follows its button's enabled state, so Button_Disable and Button_Enable
        ' grey the titles without setting them directly.
        LblExitTitle.Enabled = BtnExit.Enabled
    End Sub

    Private Sub BtnUSB_EnabledChanged(sender As Object, e As EventArgs) Handles BtnUSB.EnabledChanged
        LblUsbTitle.Enabled = BtnUSB.Enabled
    End Sub

    Private Sub BtnVersion_EnabledChanged(sender As Object, e As EventArgs) Handles BtnVersion.EnabledChanged
        LblVersionTitle.Enabled = BtnVersion.Enabled
    End Sub

    Private Sub BtnFileManage_EnabledChanged(sender As Object, e As EventArgs) Handles BtnFileManage.EnabledChanged
        LblFileManageTitle.Enabled = BtnFileManage.Enabled
    End Sub

    Private Sub BtnCal_EnabledChanged(sender As Object, e As EventArgs) Handles BtnCal.EnabledChanged
        LblCalTitle.Enabled = BtnCal.Enabled
    End Sub

    Private Sub BtnCellManage_EnabledChanged(sender As Object, e As EventArgs) Handles BtnCellManage.EnabledChanged
        LblCellManageTitle.Enabled = BtnCellManage.Enabled

    End Sub

    Private Sub BtnMakerSetup_EnabledChanged(sender As Object, e As EventArgs) Handles BtnMakerSetup.EnabledChanged
        LblMakerSetupTitle.Enabled = BtnMakerSetup.Enabled

    End Sub


    ' 【ログデータ取得】ボタンのテキストが変わった場合の処理
    Private Sub BtnGetLogData_TextChanged(sender As Object, e As EventArgs) Handles BtnGetLogData.TextChanged
        ' The start and stop texts come from resources, so the image follows the text in either
        ' culture. Any other text leaves the image unchanged.
        Select Case BtnGetLogData.Text
            Case My.Resources.LABEL_GET_LOGDATA_START
                BtnGetLogData.Image = My.Resources.imgStart

            Case My.Resources.LABEL_GET_LOGDATA_STOP
                BtnGetLogData.Image = My.Resources.imgStop

        End Select

    End Sub


    ''' <summary>
    ''' Called by TmrTick while a transfer runs. ProgressBar.Value throws above Maximum, so the
    ''' count is clamped first. Both numbers are padded to five places, so 42 of 1200 reads "   42/
    ''' 1200".
    ''' </summary>
    Private Sub Disp_Progress()

        If PrgDataGetCount.Maximum < LogDataGetCount Then
            LogDataGetCount = PrgDataGetCount.Maximum

        End If

        PrgDataGetCount.Value = LogDataGetCount
        LblDataGetCount.Text = LogDataGetCount.ToString.PadLeft(5) & "/" & PrgDataGetCount.Maximum.ToString.PadLeft(5)

    End Sub
    Private Sub TmrTick_Tick(sender As Object, e As EventArgs) Handles TmrTick.Tick
        Call Disp_Progress()

    End Sub

    ''' <summary>
    ''' Sends the saved mode, judge time, judge range and interval with WMM. The function name
    ''' doubles as the loop state: −1 means keep trying, 1 means success and 0 means any failure.
    ''' Only timeouts repeat, up to RETRY_MAX; every other reply ends the loop at once. Returns 0
    ''' without sending when the device check fails.
    ''' </summary>
    Private Function Set_MeasureMode() As Integer

        Dim ret As EnumCOMM_RESPONSE
        Dim rdt As String

        ' 接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            Usb_DeviceClose()

            Return 0

        End If

        RetryCount = 0

        Set_MeasureMode = -1
        Do
            Application.DoEvents()
            rdt = ""
            ret = Comm_WMM(SetData.MeasureMode, SetData.JudgeTime, SetData.JudgeRange, SetData.LogInterval, rdt)
            Select Case ret
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    Set_MeasureMode = 1
                    DispMessage_Finish_Set_MeasureMode(Set_MeasureMode)

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    Set_MeasureMode = 0

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    Call DispMessage_Error_NotAccept()
                    Set_MeasureMode = 0

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    Set_MeasureMode = 0

                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Set_MeasureMode = 0

                    End If

                Case Else
                    Set_MeasureMode = 0

            End Select

        Loop Until Set_MeasureMode <> -1

        Call Usb_DeviceClose()

        Return Set_MeasureMode

    End Function

    ''' <summary>
    ''' Follows the same loop pattern as Set_MeasureMode, using WAF with MakerSetData.AwDispDigit.
    ''' OK shows DispMessage_Finish_Set_AwDispDigit with 1, and value or EEPROM errors show it with
    ''' 0. The result is the last value assigned to Set_AwDispDigit.
    ''' </summary>
    Private Function Set_AwDispDigit() As Integer

        Dim ret As EnumCOMM_RESPONSE
        Dim rdt As String

        '接続認識確認 CALRORIX
        ret = Comm_DeviceCheck()

        If ret <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            Usb_DeviceClose()

            Return 0

        End If

        RetryCount = 0

        ' 表示桁数設定コマンド送信（WAF）
        Set_AwDispDigit = -1
        Do
            Application.DoEvents()
            rdt = ""
            ret = Comm_WAF(MakerSetData.AwDispDigit, rdt)
            Select Case ret
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    Set_AwDispDigit = 1
                    DispMessage_Finish_Set_AwDispDigit(Set_AwDispDigit)

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    Set_AwDispDigit = 0
                    DispMessage_Finish_Set_AwDispDigit(Set_AwDispDigit)

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    Call DispMessage_Error_NotAccept()
                    Set_AwDispDigit = 0

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    Set_AwDispDigit = 0
                    DispMessage_Finish_Set_AwDispDigit(Set_AwDispDigit)

                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        Set_AwDispDigit = 0

                    End If

                Case Else
                    Set_AwDispDigit = 0

            End Select

        Loop Until Set_AwDispDigit <> -1

        Usb_DeviceClose()

    End Function

    ' ボタン使用不可とする
    Private Sub Button_Disable()

        ' Disables everything a user could start while a device command runs. BtnLogErase is not
        ' touched here.
        BtnGetInfo.Enabled = False
        BtnSetClock.Enabled = False
        BtnGetLogData.Enabled = False
        GrpMeasureMode.Enabled = False
        GrpAwDispDigit.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnFileManage.Enabled = False
        BtnCal.Enabled = False
        BtnCellManage.Enabled = False
        BtnMakerSetup.Enabled = False

    End Sub

    ' ログデータ取得開始以外のボタンを使用不可とする
    Private Sub Button_Disable_Except_Start()

        ' Same as Button_Disable, except that BtnGetLogData stays usable as the stop control and
        ' BtnLogErase is disabled.
        BtnGetInfo.Enabled = False
        BtnLogErase.Enabled = False
        BtnSetClock.Enabled = False
        GrpMeasureMode.Enabled = False
        GrpAwDispDigit.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnFileManage.Enabled = False
        BtnCal.Enabled = False
        BtnCellManage.Enabled = False
        BtnMakerSetup.Enabled = False

    End Sub


    ' ボタン使用可能とする
    Private Sub Button_Enable()

        BtnGetInfo.Enabled = True
        ' Erase is offered only while the meter last read holds logs.
        BtnLogErase.Enabled = (DeviceInfo.LogFileCount > 0)
        BtnSetClock.Enabled = True
        GrpMeasureMode.Enabled = True
        GrpAwDispDigit.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnFileManage.Enabled = True
        BtnCal.Enabled = True
        BtnCellManage.Enabled = True
        BtnMakerSetup.Enabled = True

    End Sub


    ' 【言語選択】メニュー【日本語】クリック時処理
    Private Sub MnuLanguage_Japanese_Click(sender As Object, e As EventArgs) Handles MnuLanguage_Japanese.Click
        ' 日本語に変更

        MnuLanguage_English.Checked = False
        ' The choice is only saved and announced here, and the open screens keep their language.
        ' The constructor loads the saved culture at the next start.
        MnuLanguage_Japanese.Checked = True

        ' 設定変更
        SetData.Language = "ja-JP"

        ' 設定情報を書き込む処理
        Reg_Save_Language()

        DispMessage_Info_ChangeLanguage()

    End Sub


    ' 【言語選択】メニュー【英語】クリック時処理
    Private Sub MnuLanguage_English_Click(sender As Object, e As EventArgs) Handles MnuLanguage_English.Click
        ' 英語に変更

        MnuLanguage_Japanese.Checked = False
        ' Same as the Japanese item, with en-US saved instead.
        MnuLanguage_English.Checked = True

        ' 設定変更
        SetData.Language = "en-US"

        ' 設定情報を書き込む処理
        Reg_Save_Language()

        DispMessage_Info_ChangeLanguage()

    End Sub


End Class
