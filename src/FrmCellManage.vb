''' <summary>
''' Moves one sensor-cell calibration record, held in myUserCellData, between a data file, the
''' connected device and the screen. Reading from a file or the device first blanks the screen with
''' CellData_Init, then fills the record, then shows it through Disp_UserCellData, which also
''' computes the corrected output for each check value. Writing to a file or the device first copies
''' the serial number, comment and operator name from the screen back into the record. Each
''' file-load or device action runs between Button_Disable and Button_Enable, and the save buttons
''' come back only when myCellDataLoadFlag is True. The three device actions share one pattern:
''' check the device, send a command with timeout retries, show a message, then close the device.
''' </summary>
Public Class FrmCellManage

    ''' <summary>
    ''' True only after a file or device read has filled myUserCellData without error; Button_Enable
    ''' reads it to decide whether the two save buttons return.
    ''' </summary>
    Private myCellDataLoadFlag As Boolean
    ''' <summary>
    ''' Reset on form load and set True after a file save whose call returns 0.
    ''' </summary>
    Private mySaveFileFlag As Boolean
    ''' <summary>
    ''' The one record behind every action on this form: reads overwrite it, the display reads from
    ''' it, and both save paths send it after pulling the editable fields from the screen.
    ''' </summary>
    Private myUserCellData As UserCellData_t

    ''' <summary>
    ''' 受感部管理フレーム・ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmCellManage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        myCellDataLoadFlag = False
        mySaveFileFlag = False
        ' Only BtnCellSave is disabled here; after any later action, Button_Enable ties both save
        ' buttons to myCellDataLoadFlag.
        BtnCellSave.Enabled = False
        ' Changing these to False raises ChkSelectInitItem_CheckedChanged only when a box was
        ' checked, which then recomputes BtnCellInitExec.Enabled; ChkStabilitySpan is left as it
        ' was.
        ChkQuickSpan.Checked = False
        ChkResponseTime.Checked = False
    End Sub
    ''' <summary>
    ''' "ファイル読込"ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnFileLoad_Click(sender As Object, e As EventArgs) Handles BtnFileLoad.Click
        Dim dlgresult As DialogResult

        ' Disabled before the dialog opens, so none of the five buttons can start another action
        ' until Button_Enable runs at the end.
        Call Button_Disable()

        With DlgFileLoad
            .InitialDirectory = DATA_SAVE_FOLDER
            .DefaultExt = USER_CELL_DATA_FILE_EXT
            ' The name is pre-filled with a wildcard plus the extension, so the dialog first lists
            ' files of that type.
            .FileName = "*" & USER_CELL_DATA_FILE_EXT
            .Filter = My.Resources.USER_CELL_DATA_FILE_FILTER '読込ファイルフィルタ
            .AddExtension = True '拡張子付加
            .CheckFileExists = True '存在チェック
            dlgresult = .ShowDialog()       '表示
            Select Case dlgresult
                Case DialogResult.OK        'OK

                    '受感部データのクリア
                    Call CellData_Init()
                    ' The screen and the flag are cleared before the read, so a failed read leaves
                    ' blank fields and the save buttons off instead of showing the older record.
                    myCellDataLoadFlag = False

                    '受感部データファイル読込
                    If UserCellData_FileLoad(DlgFileLoad.FileName, myUserCellData) = -1 Then
                        Call DispMessage_Error_CellDataFile()
                    Else
                        '受感部データ表示
                        Call Disp_UserCellData()
                        myCellDataLoadFlag = True
                    End If

                Case DialogResult.Cancel    'キャンセル
                    ' 何も処理しない
            End Select

        End With

        ' On Cancel the flag is untouched, so the save buttons return to their state from before
        ' the dialog.
        Call Button_Enable()

    End Sub
    ''' <summary>
    ''' "ファイル保存" ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles BtnFileSave.Click

        Dim FileName As String = "*" & USER_CELL_DATA_FILE_EXT
        Dim dlgresult As DialogResult

        With DlgFileSave
            .AddExtension = True
            .Filter = My.Resources.AWCELL_FILE_FILTER
            .FilterIndex = 0
            .InitialDirectory = DATA_SAVE_FOLDER
            .FileName = FileName
            .Title = My.Resources.CSV_FILE_SAVE_TITLE
            dlgresult = .ShowDialog
            Select Case dlgresult
                Case DialogResult.OK

                    ' The folder of the chosen file becomes DataSaveFolder, and
                    ' Reg_Save_DataSaveFolder is called with the new value before the record is
                    ' written.
                    DataSaveFolder = System.IO.Path.GetDirectoryName(DlgFileSave.FileName)
                    Reg_Save_DataSaveFolder()

                    '画面表示の受感部ファイルデータを退避
                    myUserCellData.SerialNo = CInt(UdSerialNo.Value)
                    myUserCellData.Comment = Trim(TxtComment.Text)
                    myUserCellData.OperatorName = Trim(TxtOperatorName.Text)

                    '受感部保存データファイルを保存
                    Select Case UserCellData_FileSave(DlgFileSave.FileName, myUserCellData)
                        Case 0
                            '受感部データ保存ファイル完了メッセージ表示
                            Call DispMessage_Finish_CellData_SaveFile()
                            mySaveFileFlag = True
                        Case 1
                            '保存ファイルエラーメッセージ表示
                            Call DispMessage_Error_FileSave()
                    End Select

                ' Cancelling here shows a message, unlike the load dialog, where Cancel does
                ' nothing.
                Case DialogResult.Cancel
                    '保存ファイル中止メッセージ表示
                    Call DispMessage_Cancel_FileSave()

            End Select

        End With

    End Sub

    ''' <summary>
    ''' [受感部読込ボタン]  押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnCellLoad_Click(sender As Object, e As EventArgs) Handles BtnCellLoad.Click

        Dim datArray() As String
        Dim Index As Integer

        'Status 　Retry count
        Const STATE_FAILED As Integer = 0
        Const STATE_DONE As Integer = 1
        Const STATE_CONTINUE As Integer = -1
        Dim deviceCheck As Integer

        Call Button_Disable()

        'USBチェック
        deviceCheck = Comm_DeviceCheck()

        ' The body runs only when Comm_DeviceCheck returns DEVICE_CHECK_OK, and Exit Do below ends
        ' it after one pass, so this works as a single If.
        Do While deviceCheck = EnumDEVICE_CHECK.DEVICE_CHECK_OK
            '受感部データ初期化（表示項目を空欄にする）
            Call CellData_Init()

            '受感部データ読込 完了フラグ
            myCellDataLoadFlag = False

            ' Reset on each press so every read gets the full RETRY_MAX attempts; for example, if
            ' RETRY_MAX were 3, three timeouts in a row would end the read with the timeout
            ' message.
            RetryCount = 0
            Dim result As Integer = STATE_CONTINUE
            Do

                ' Lets the form repaint and handle messages between attempts; the five action
                ' buttons are already disabled, so their clicks cannot start a second command
                ' meanwhile.
                Application.DoEvents()

                Dim retResult As EnumCOMM_RESPONSE
                Dim datStr As String = ""

                ' datStr receives the reply text, which is parsed only when the response is
                ' COMM_RES_OK.
                retResult = Comm_RCD(datStr)        'コマンド送信

                Select Case retResult
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Try
                            '受感部データ読込処理 （返信データはカンマ区切りデータ取得
                            datArray = datStr.Split(","c)

                            With myUserCellData

                                ' Each array is resized to indexes 0 to 3 and cleared, since there
                                ' is no Preserve; the coefficient arrays are filled at 0 and 1 and
                                ' the check-value arrays at 1 to 3, so index 0 of the check arrays
                                ' stays 0.
                                ReDim .Quick_Coefs(3)           'AW補正係数の配列数を4個に設定
                                ReDim .Quick_StdAw(3)           '確認用の値の配列数を 4個設定
                                ReDim .Stability_Coefs(3)       'AW補正係数の配列数を4個に設定
                                ReDim .Stability_StdAw(3)       '確認用の値の配列数を 4個設定

                                .SerialNo = CInt(datArray(1))         'シリアル番号設定
                                .Quick_LineType = CInt(datArray(2))   '直線タイプ（※数値データ）

                                '速応性AW補正値
                                For Index = 0 To 1
                                    ' Each pass reads a triple starting at Index*3+3, so Index 0
                                    ' uses fields 3–5 and Index 1 uses 6–8; for example, "850"
                                    ' gives Aw 0.85 and "98765" gives a = 0.98765.
                                    .Quick_Coefs(Index).Aw = CInt(datArray(Index * 3 + 3)) / 1000.0F         '確認用 Aw
                                    .Quick_Coefs(Index).a = CSng(datArray(Index * 3 + 4)) / 100000         'AW補正値 a
                                    .Quick_Coefs(Index).b = CSng(datArray(Index * 3 + 5)) / 100000         'AW補正値 b
                                Next

                                .Stability_LineType = CInt(datArray(9))   '直線タイプ（※数値データ）(10番目トークン）

                                '安定性AW補正値
                                For Index = 0 To 1
                                    ' The same triple layout, offset to start at 10: Index 0 reads
                                    ' fields 10–12 and Index 1 reads fields 13–15.
                                    .Stability_Coefs(Index).Aw = CInt(datArray(Index * 3 + 10)) / 1000.0F    '確認用 Aw
                                    .Stability_Coefs(Index).a = CSng(datArray(Index * 3 + 11)) / 100000        'AW補正値 a
                                    .Stability_Coefs(Index).b = CSng(datArray(Index * 3 + 12)) / 100000        'AW補正値 b
                                Next

                                ' Each average is divided by 1000, so a field of "1234" is stored
                                ' and later shown as 1.234.
                                .Measure5MinValue = CSng(datArray(16)) / 1000                   '5分間計測値 Avg
                                .MeasureTimeValue = CSng(datArray(17)) / 1000                   '応答時間計測値 Avg
                                .ResponseTimeAdjValue = CSng(datArray(18)) / 1000               '応答時間補正値 Avg

                                ' Only the first 16 characters of each text field are kept, then
                                ' trimmed; a field shorter than 16 characters throws and ends in
                                ' the Catch below.
                                .Comment = Trim(datArray(19).Substring(0, 16))          'コメント
                                .OperatorName = Trim(datArray(20).Substring(0, 16))     'オペレーター名

                                '速応性AW確認用データ y（Index i = 1～3）
                                For Index = 1 To 3
                                    ' Check value i comes from field 20+i, so indexes 1–3 read
                                    ' fields 21–23, each divided by 1000.
                                    .Quick_StdAw(Index) = CSng(datArray(Index - 1 + 21)) / 1000          '速応性 Aw確認用データ y/100 -y を実現するため
                                Next

                                '安定性AW確認用データ y（Index i = 1～3）
                                For Index = 1 To 3
                                    ' Fields 24–26 are cut to their first four characters before
                                    ' scaling, so "05001" reads as "0500" and gives 0.5; a field
                                    ' shorter than four characters throws.
                                    .Stability_StdAw(Index) = CSng(datArray(Index - 1 + 24).Substring(0, 4)) / 1000
                                Next

                            End With

                            ' Reached only if every field parsed. If a throw happens part-way,
                            ' myUserCellData is left partly overwritten while the screen stays
                            ' blank and the flag stays False.
                            Call Disp_UserCellData()    '受感部データ表示
                            myCellDataLoadFlag = True

                            result = STATE_DONE
                        Catch ex As Exception
                            ' A reply with too few fields, a short text field or a non-numeric
                            ' value is an info error; the read ends with the flag still False.
                            Call DispMessage_Error_Info()
                            result = STATE_FAILED
                        End Try

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE    'エラー応答（データエラー）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM    'エラー応答（EEPROM 書込み）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT    '拒否（前のコマンドを処理中）
                        Call DispMessage_Error_NotAccept()
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT    '応答なし リトライ
                        ' The state stays CONTINUE until the count reaches RETRY_MAX, so the loop
                        ' sends the same command again.
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            'タイムアウトエラーメッセージ表示
                            Call DispMessage_Error_CommTimeout()
                            'DONE
                            result = STATE_FAILED
                        End If
                    ' Any response not listed above ends the read without a message.
                    Case Else
                        'DONE
                        result = STATE_FAILED
                End Select
            Loop While result = STATE_CONTINUE
            ' Leaves the outer loop after one command sequence.
            Exit Do
        Loop
        ' Called whether or not the device check passed.
        Usb_DeviceClose()

        Call Button_Enable()

    End Sub
    ''' <summary>
    ''' [受感部保存] ボタン 押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnCellSave_Click(sender As Object, e As EventArgs) Handles BtnCellSave.Click

        Dim result As Integer
        Dim deviceCheck As Integer

        'Status 　Retry count
        Const STATE_FAILED As Integer = 0
        Const STATE_DONE As Integer = 1
        Const STATE_CONTINUE As Integer = -1

        Call Button_Disable()

        'USBチェック
        deviceCheck = Comm_DeviceCheck()

        ' The same single-pass structure as the read: the body runs once when the device check
        ' passes.
        Do While deviceCheck = EnumDEVICE_CHECK.DEVICE_CHECK_OK

            ' Reset so each write gets its full number of timeout retries.
            RetryCount = 0

            result = STATE_CONTINUE
            Do
                Application.DoEvents()

                Dim retResult As EnumCOMM_RESPONSE      '戻り値　結果
                Dim datStr As String = ""               '受感部データ

                '画面表示の受感部ファイルデータを退避
                myUserCellData.SerialNo = CInt(UdSerialNo.Value)
                myUserCellData.Comment = Trim(TxtComment.Text)
                myUserCellData.OperatorName = Trim(TxtOperatorName.Text)

                ' Sends the whole record, including the coefficients and check values from the
                ' last read, which this form never edits.
                retResult = Comm_WCD(myUserCellData, datStr)        '画面表示の受感部データを転送
                Select Case retResult
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        result = STATE_DONE
                        '受感部データ書込み（完了メッセージ表示）
                        Call DispMessage_Finish_CellData_SaveCell(result)

                    ' Data-error and EEPROM-error replies end the write with no message from this
                    ' handler.
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE    'エラー応答（データエラー）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM    'エラー応答（EEPROM 書込み）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT    '拒否（前のコマンドを処理中）
                        Call DispMessage_Error_NotAccept()
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT    '応答なし リトライ
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            'タイムアウトエラーメッセージ表示
                            Call DispMessage_Error_CommTimeout()
                            'DONE
                            result = STATE_FAILED
                        End If
                    Case Else
                        'DONE
                        result = STATE_FAILED
                End Select
            Loop While result = STATE_CONTINUE
            Exit Do

        Loop

        ' Runs on every path, including a failed device check.
        Usb_DeviceClose()

        Call Button_Enable()

    End Sub

    ''' <summary>
    ''' "測定機能指定"・選択チェックボックス変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ChkSelectInitItem_CheckedChanged(sender As Object, e As EventArgs) Handles ChkQuickSpan.CheckedChanged,
                                                                                           ChkStabilitySpan.CheckedChanged,
                                                                                           ChkResponseTime.CheckedChanged
        ' The set button is enabled while at least one of the three boxes is checked; for example,
        ' unchecking the last checked box disables it.
        Dim checkFlag As Boolean = False

        If ChkQuickSpan.Checked Then
            checkFlag = True
        End If
        If ChkStabilitySpan.Checked Then
            checkFlag = True
        End If
        If ChkResponseTime.Checked Then
            checkFlag = True
        End If

        BtnCellInitExec.Enabled = checkFlag

    End Sub

    ''' <summary>
    ''' "測定機能指定"・設定ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnCellInitExec_Click(sender As Object, e As EventArgs) Handles BtnCellInitExec.Click

        Dim result As Integer
        Dim deviceCheck As Integer

        'Status 　Retry count
        Const STATE_FAILED As Integer = 0
        Const STATE_DONE As Integer = 1
        Const STATE_CONTINUE As Integer = -1

        Call Button_Disable()

        'USBチェック
        deviceCheck = Comm_DeviceCheck()

        ' The same check, send, retry and close pattern as the cell read and the cell write.
        Do While deviceCheck = EnumDEVICE_CHECK.DEVICE_CHECK_OK
            RetryCount = 0
            result = STATE_CONTINUE
            Do
                Application.DoEvents()

                Dim retResult As EnumCOMM_RESPONSE      '戻り値　結果
                Dim datStr As String = ""               '受感部データ

                ' The extra parentheses make each argument an expression, so even a ByRef
                ' parameter cannot write back into the check boxes.
                retResult = Comm_SCI((ChkQuickSpan.Checked),
                                     (ChkStabilitySpan.Checked),
                                     (ChkResponseTime.Checked),
                                     datStr)        'コマンド送信

                Select Case retResult
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        result = STATE_DONE
                        '測定機能初期化完了メッセージ表示
                        Call DispMessage_Finish_CellData_Initialize(ChkQuickSpan.Checked,
                                                                    ChkStabilitySpan.Checked,
                                                                    ChkResponseTime.Checked)

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE    'エラー応答（データエラー）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM    'エラー応答（EEPROM 書込み）
                        ' 何もしない
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT    '拒否（前のコマンドを処理中）
                        Call DispMessage_Error_NotAccept()
                        result = STATE_FAILED

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT    '応答なし リトライ
                        ' A timeout resends with the same check states until RETRY_MAX is reached.
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            'タイムアウトエラーメッセージ表示
                            Call DispMessage_Error_CommTimeout()
                            'DONE
                            result = STATE_FAILED
                        End If

                    Case Else
                        'DONE
                        result = STATE_FAILED
                End Select
            Loop While result = STATE_CONTINUE
            Exit Do
        Loop
        Usb_DeviceClose()
        Call Button_Enable()
    End Sub

    ''' <summary>
    ''' "戻る" ボタン押下処理 （メインメニューに戻る）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Button_Disable turns this button off during a file load and during device commands.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 受感部データ初期化処理 （画面の受感部データをクリア）
    ''' </summary>
    Private Sub CellData_Init()
        Dim Index As Integer

        '基本情報エリアの値をクリア
        UdSerialNo.Text = ""                '元箱番号

        LblStabilityLineType.Text = ""      '安定性 補正式 直線タイプ
        LblQuickLineType.Text = ""          '速応性  補正式 直線タイプ

        '安定性・速応性ＡＷ補正データ
        For Index = 1 To 3
            LblStabilityStdAw(Index).Text = ""          '確認用データ y/100 -y
            LblStabilityAdjAw(Index).Text = ""          '補正後出力 ΔAw(Bi+1)
            LblQuickStdAw(Index).Text = ""          '確認用データ y/100 -y
            LblQuickAdjAw(Index).Text = ""          '補正後出力 ΔAw(Bi+1)
        Next

        LblMeasure5MinValue.Text = ""           '5分間計測値 (AVG)
        LblMeasureTimeValue.Text = ""           '応答時間計測値 (AVG)
        LblResponseTimeAdjValue.Text = ""       '応答時間補正値 (AVG)
        TxtComment.Text = ""                    'コメント
        TxtOperatorName.Text = ""               'オペレーター名

    End Sub

    ''' <summary>
    ''' "コメント" テキストボックス 選択 （表示済）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TxtComment_GotFocus(sender As Object, e As EventArgs) Handles TxtComment.GotFocus
        With TxtComment
            ' Turning the IME off and then disabling it leaves the box on direct keyboard input,
            ' which matches the check in TxtComment_Validating.
            .ImeMode = ImeMode.Off
            .ImeMode = ImeMode.Disable
        End With
    End Sub
    ''' <summary>
    ''' "コメント" テキストボックス フォーカス変更前処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TxtComment_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtComment.Validating
        ' Setting e.Cancel keeps focus in the box until its text passes IsAscNum.
        If Not IsAscNum(TxtComment.Text) Then
            Call DispMessage_Error_String()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' "オペレーター名" テキストボックス フォーカス処理前処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TxtOperatorName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOperatorName.Validating
        ' The same rule as the comment box: focus stays here until the text passes IsAscNum.
        If Not IsAscNum(TxtOperatorName.Text) Then
            Call DispMessage_Error_String()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' [ファイル読込]ボタン 使用可否変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnFileLoad_EnabledChanged(sender As Object, e As EventArgs) Handles BtnFileLoad.EnabledChanged
        '[ファイル読込]タイトル 使用可否処理
        LblFileLoadTitle.Enabled = BtnFileLoad.Enabled
    End Sub

    ''' <summary>
    ''' [ファイル保存]ボタン 使用可否変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnFileSave_EnabledChanged(sender As Object, e As EventArgs) Handles BtnFileSave.EnabledChanged
        '[ファイル保存]タイトル 使用可否処理
        LblFileSaveTitle.Enabled = BtnFileSave.Enabled
    End Sub

    ''' <summary>
    ''' [受感部読込]ボタン 使用可否変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnCellLoad_EnabledChanged(sender As Object, e As EventArgs) Handles BtnCellLoad.EnabledChanged
        '[受感部読込]タイトル 使用可否処理
        LblCellLoadTitle.Enabled = BtnCellLoad.Enabled
    End Sub

    ''' <summary>
    ''' [受感部保存]ボタン 使用可否変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnCellSave_EnabledChanged(sender As Object, e As EventArgs) Handles BtnCellSave.EnabledChanged
        '[受感部保存]タイトル 使用可否処理
        LblCellSaveTitle.Enabled = BtnCellSave.Enabled
    End Sub

    ''' <summary>
    ''' ボタン 使用不可処理 （５ボタン[ファイル読込、ファイル保存、受感部読込、受感部保存、戻る] = 使用不可）
    ''' </summary>
    Private Sub Button_Disable()
        '5 ボタン使用禁止
        'ファイル読込
        BtnFileLoad.Enabled = False
        'ファイル保存
        BtnFileSave.Enabled = False
        '受感部読込
        BtnCellLoad.Enabled = False
        '受感部保存
        BtnCellSave.Enabled = False
        '戻る
        BtnBack.Enabled = False

    End Sub

    ''' <summary>
    ''' ボタン 使用可能処理
    ''' （5ボタン「ファイル読込、ファイル保存、受感部読込、受感部保存、戻る」 == 使用可）
    ''' </summary>
    Private Sub Button_Enable()
        '5 ボタン使用可能
        'ファイル読込
        BtnFileLoad.Enabled = True
        '受感部読込
        BtnCellLoad.Enabled = True
        ' The save buttons are only ever turned on here; with no record loaded, they stay off from
        ' Button_Disable.
        If myCellDataLoadFlag = True Then
            'ファイル保存
            BtnFileSave.Enabled = True
            '受感部保存
            BtnCellSave.Enabled = True
        End If
        '戻る
        BtnBack.Enabled = True

    End Sub

    ''' <summary>
    ''' 受感部データ表示処理（画面の受感部データを表示）
    ''' </summary>
    Private Sub Disp_UserCellData()

        Dim Index As Integer
        Dim AdjAw As Single

        '安定性・速応性ＡＷ補正データ
        For Index = 1 To 3
            ' All rows are blanked first, so rows that a line type does not use stay empty instead
            ' of showing the previous record.
            LblStabilityStdAw(Index).Text = ""          '確認用データ y/100 -y
            LblStabilityAdjAw(Index).Text = ""          '補正後出力 ΔAw(Bi+1)
            LblQuickStdAw(Index).Text = ""          '確認用データ y/100 -y
            LblQuickAdjAw(Index).Text = ""          '補正後出力 ΔAw(Bi+1)
        Next

        With myUserCellData
            '基本情報エリア    
            UdSerialNo.Value = .SerialNo                                    '元箱番号
            ' The numeric line type selects the text shown from USER_LINE_TYPE.
            LblStabilityLineType.Text = USER_LINE_TYPE(.Stability_LineType)   '安定性 補正式 直線タイプ

            ' Line type 0 fills row 1, type 1 fills rows 1–2, and type 2 fills all three rows; any
            ' other value leaves every row blank.
            Select Case .Stability_LineType
                Case 0
                    ' AW補正計算式 y=ax
                    AdjAw = ((.Stability_StdAw(1) / .Stability_Coefs(0).a) - .Stability_StdAw(1))
                    LblStabilityStdAw(1).Text = .Stability_StdAw(1).ToString("0.000")  '確認用データ y/100 -y
                    LblStabilityAdjAw(1).Text = AdjAw.ToString("0.000")                 '補正後出力 ΔAw(Bi+1)

                Case 1
                    ' AW補正計算式   y = ax + b
                    For Index = 1 To 2
                        ' Solves y = ax + b for x, then shows x − y; for example, y 0.5, b −0.02
                        ' and a 1.0 give 0.52 − 0.5, shown as 0.020.
                        AdjAw = ((.Stability_StdAw(Index) - .Stability_Coefs(0).b) / .Stability_Coefs(0).a) - .Stability_StdAw(Index)
                        LblStabilityStdAw(Index).Text = .Stability_StdAw(Index).ToString("0.000")  '確認用データ y/100 -y
                        LblStabilityAdjAw(Index).Text = AdjAw.ToString("0.000")                     '補正後出力 ΔAw(Bi+1)
                    Next

                Case 2
                    ' AW補正計算式・1   y = ax + b
                    ' AW補正計算式・2   y = ax + b
                    For Index = 1 To 2
                        ' Rows 1–2 of type 2 use the first line, Coefs(0), exactly as type 1 does.
                        AdjAw = ((.Stability_StdAw(Index) - .Stability_Coefs(0).b) / .Stability_Coefs(0).a) - .Stability_StdAw(Index)
                        LblStabilityStdAw(Index).Text = .Stability_StdAw(Index).ToString("0.000")  '確認用データ y/100 -y
                        LblStabilityAdjAw(Index).Text = AdjAw.ToString("0.000")                     '補正後出力 ΔAw(Bi+1)
                    Next
                    ' Row 3 uses the second line, Coefs(1), so type 2 applies two separate lines
                    ' across the three check values.
                    AdjAw = ((.Stability_StdAw(3) - .Stability_Coefs(1).b) / .Stability_Coefs(1).a) - .Stability_StdAw(3)
                    LblStabilityStdAw(3).Text = .Stability_StdAw(3).ToString("0.000")  '確認用データ y/100 -y
                    LblStabilityAdjAw(3).Text = AdjAw.ToString("0.000")                 '補正後出力 ΔAw(Bi+1)
            End Select

            LblQuickLineType.Text = USER_LINE_TYPE(.Quick_LineType)             '速応性  補正式 直線タイプ
            ' The same three cases as the stability block, using the quick-response arrays.
            Select Case .Quick_LineType
                Case 0
                    ' AW補正計算式 y=ax
                    AdjAw = (.Quick_StdAw(1) / .Quick_Coefs(0).a) - .Quick_StdAw(1)
                    LblQuickStdAw(1).Text = .Quick_StdAw(1).ToString("0.000")         '確認用データ y/100 -y
                    LblQuickAdjAw(1).Text = AdjAw.ToString("0.000")                     '補正後出力 ΔAw(Bi+1)

                Case 1
                    ' AW補正計算式   y = ax + b
                    For Index = 1 To 2
                        AdjAw = ((.Quick_StdAw(Index) - .Quick_Coefs(0).b) / .Quick_Coefs(0).a) - .Quick_StdAw(Index)
                        LblQuickStdAw(Index).Text = .Quick_StdAw(Index).ToString("0.000")     '確認用データ y/100 -y
                        LblQuickAdjAw(Index).Text = AdjAw.ToString("0.000")                         '補正後出力 ΔAw(Bi+1)
                    Next
                Case 2
                    ' AW補正計算式・1   y = ax + b
                    ' AW補正計算式・2   y = ax + b
                    For Index = 1 To 2
                        AdjAw = ((.Quick_StdAw(Index) - .Quick_Coefs(0).b) / .Quick_Coefs(0).a) - .Quick_StdAw(Index)
                        LblQuickStdAw(Index).Text = .Quick_StdAw(Index).ToString("0.000")     '確認用データ y/100 -y
                        LblQuickAdjAw(Index).Text = AdjAw.ToString("0.000")                         '補正後出力 ΔAw(Bi+1)
                    Next
                    AdjAw = ((.Quick_StdAw(3) - .Quick_Coefs(1).b) / .Quick_Coefs(1).a) - .Quick_StdAw(3)
                    LblQuickStdAw(3).Text = .Quick_StdAw(3).ToString("0.000")             '確認用データ y/100 -y
                    LblQuickAdjAw(3).Text = AdjAw.ToString("0.000")                             '補正後出力 ΔAw(Bi+1)
            End Select

            ' Shown with three decimals, matching the divide-by-1000 scaling in the device read.
            LblMeasure5MinValue.Text = .Measure5MinValue.ToString("0.000")         '5分間計測値 (AVG)
            LblMeasureTimeValue.Text = .MeasureTimeValue.ToString("0.000")         '応答時間計測値 (AVG)
            LblResponseTimeAdjValue.Text = .ResponseTimeAdjValue.ToString("0.000")     '応答時間補正値 (AVG)
            TxtComment.Text = Trim(.Comment)                                    'コメント
            TxtOperatorName.Text = Trim(.OperatorName)                               'オペレーター名
        End With

    End Sub

    ''' <summary>
    ''' 速応性AW確認用データ y
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    Private Function LblQuickStdAw(Index As Integer) As Label

        ' Finds the label by name among the direct children of GrpFileInfo; for example, index 2
        ' gives "LblQuickStdAw2". An index with no matching label returns Nothing, and setting
        ' Text on that result throws.
        Return GrpFileInfo.Controls("LblQuickStdAw" + Index.ToString)
    End Function
    ''' <summary>
    ''' 速応性AW補正後データ
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    Private Function LblQuickAdjAw(Index As Integer) As Label

        ' The same name lookup as above for the corrected-output labels; valid indexes are 1 to 3.
        Return GrpFileInfo.Controls("LblQuickAdjAw" + Index.ToString)
    End Function

    ''' <summary>
    ''' The same name lookup for the stability check-value labels, which also exist only for indexes
    ''' 1 to 3.
    ''' </summary>
    Private Function LblStabilityStdAw(Index As Integer) As Label

        Return GrpFileInfo.Controls("LblStabilityStdAw" + Index.ToString)
    End Function

    Private Function LblStabilityAdjAw(Index As Integer) As Label

        ' Completes the four lookups that CellData_Init and Disp_UserCellData use to address rows
        ' by number.
        Return GrpFileInfo.Controls("LblStabilityAdjAw" + Index.ToString)
    End Function

End Class
