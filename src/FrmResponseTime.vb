''' <summary>
''' Runs a response-time calibration for a USB-attached temperature/humidity sensor cell. It follows
''' the cell through an aging period, logs Aw, cell temperature, temperature and humidity into the
''' grid, and derives an adjustment value that can be written back to the cell or saved as a CSV
''' file. TmrProcess_Tick drives the work: it polls the cell state, reads measurements while a run
''' is active, adds a grid row when the one-second sample timer has raised a log or end flag, and
''' then dispatches on myProcStatus (0 idle, 1 aging, 2 waiting for the reference reading, 3
''' measuring, 4 finished, 99 cancelled). TmrSampleInterval_Tick only counts seconds and raises
''' flags, which the process tick consumes, so the two timers communicate only through these fields.
''' A run starts when the cell itself reports aging while the form is idle, not from a button.
''' </summary>
Public Class FrmResponseTime

#Region "変数宣言"
    'USBモジュール
    Private FT_Res As FTD2XX.FT_RESULT_t

    '動作ステータス
    Private myUsbDeviceCount As Integer  'USBデバイス数
    ''' <summary>
    ''' Changed only by the MyProc_ handlers and MyDisp_CellReady; state 99 lasts a single tick
    ''' because MyProc_MeasureCancel returns it to 0.
    ''' </summary>
    Private myProcStatus As Integer      'メイン処理ステータス
    ''' <summary>
    ''' Keeps the last status other than 99 and is reset to -1 by MyDisp_CellReady, so the next
    ''' comparison always sees a change.
    ''' </summary>
    Private myProcStatus_Prev As Integer 'メイン処理ステータス(前回)
    ''' <summary>
    ''' Filled from field 1 of the T-RCS reply and compared against EnumCELL_STATE values by every
    ''' MyProc_ handler.
    ''' </summary>
    Private myCellStatus As Integer      'センサセル状態
    Private myCellError As Integer       'センサセルエラー状態

    '測定値格納変数
    Private myAw, myCellTemp, myTemp, myHumi As Single

    'サンプル時間タイマー関連変数
    Private mySampleTime As Integer              '測定時間(秒)
    ''' <summary>
    ''' MeasureTime in minutes times 60 plus 60 seconds of aging, e.g. 10 minutes gives 660; the
    ''' sample timer stops when mySampleTime equals it.
    ''' </summary>
    Private mySampleTime_Limit As Integer        '測定時間上限値(秒)
    ''' <summary>
    ''' Seconds since the last logged row; reset on every aging tick so logging intervals count from
    ''' the end of aging.
    ''' </summary>
    Private myLogIntervalTime As Integer         '測定値取得時間(秒)
    ''' <summary>
    ''' LogInterval in minutes times 60, e.g. 2 minutes gives a row every 120 seconds.
    ''' </summary>
    Private myLogInterval_Limit As Integer       '測定値取得時間上限値(秒)
    ''' <summary>
    ''' Raised by the sample timer and cleared by TmrProcess_Tick once the final row has been added.
    ''' </summary>
    Private mySampleTimeoutFlag As Boolean       '測定時間終了フラグ
    ''' <summary>
    ''' Carries the end of sampling from TmrProcess_Tick to MyProc_Measure, which clears it when it
    ''' computes the result.
    ''' </summary>
    Private myMeasureEndFlag As Boolean          '測定終了フラグ
    ''' <summary>
    ''' Raised each time myLogIntervalTime reaches myLogInterval_Limit; consumed by TmrProcess_Tick.
    ''' </summary>
    Private myLogFlag As Boolean                 '測定値取得フラグ

    '応答時間調整値格納変数
    Private myResponseTimeCalValue As ResponseTimeCalValue_t

    'CSV保存済フラグ
    Private mySaveCsvFileFlag As Boolean

    'CELLに保存済フラグ
    Private mySaveCellFlag As Boolean

    'USB通信エラー発生フラグ
    Private myCommErrorFlag As Boolean

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' フォーム起動時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmResponseTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'USBデバイス接続チェック
        If (Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK) Then
            ' The device is released before the form closes, so no timer has been started yet on
            ' this path.
            Usb_DeviceClose()

            ' Exit Sub is needed because Close does not stop the rest of the Load handler from
            ' running.
            Me.Close()
            Exit Sub
        End If

        'CSV保存済フラグON
        mySaveCsvFileFlag = True

        'Cell書込済フラグON
        mySaveCellFlag = True

        '測定結果表示クリア
        DgvMeasureData.Rows.Clear()

        '初期設定値表示
        'サンプル時間
        UdMeasureTime.Value = SetData.ResponseTimeCal_MeasureTime

        'ログ取得間隔
        UdLoggingTime.Value = SetData.ResponseTimeCal_LogInterval

        'センサセルタイプ
        If SetData.ResponseTimeCal_CellType = EnumCELL_TYPE.TYPE_SHT3x Then
            ' Checking a radio button raises its CheckedChanged handler, which sets the
            ' measure-time minimum for that cell type.
            OptCellType_SHT3x.Checked = True
        Else
            OptCellType_AD.Checked = True
        End If

        'メッセージ表示：「温湿度センサセル準備完了」
        MyDisp_CellReady()

        '動作ステータス管理タイマーON
        TmrProcess.Start()

    End Sub

    ''' <summary>
    ''' フォーム表示時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmResponseTime_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'DoNothing
    End Sub

    ''' <summary>
    ''' フォーム終了時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmResponseTime_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        'タイマー停止
        TmrSampleInterval.Stop() 'サンプルタイマー
        TmrProcess.Stop()        '動作管理タイマー

        ' Set only by TmrProcess_Tick when a USB I/O error forces the form to close, so the
        ' message appears once, on the way out.
        If myCommErrorFlag = True Then
            DispMessage_Error_CommIO_FormExit()
        End If

    End Sub

    ''' <summary>
    ''' 測定時間変更時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UdMeasureTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UdMeasureTime.ValueChanged
        'ログ取得間隔とサンプル時間の関係を調整
        If UdLoggingTime.Value > UdMeasureTime.Value Then
            ' Lowers the logging interval first and then the maximum, e.g. measure time 5 with
            ' interval 8 leaves both at 5, so a log interval never exceeds the run length.
            UdLoggingTime.Value = UdMeasureTime.Value
            UdLoggingTime.Maximum = UdMeasureTime.Value
        Else
            ' Raising the maximum when the interval already fits keeps the full range selectable
            ' again after a shorter setting.
            UdLoggingTime.Maximum = UdMeasureTime.Value
        End If

    End Sub

    ''' <summary>
    ''' 測定値書込ボタンクリック時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSaveCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveCell.Click

        'タイマー停止
        TmrProcess.Stop()

        'ボタン使用不能にする
        Button_Disable()

        ' TmrProcess was stopped above because the write loop calls Application.DoEvents, which
        ' would otherwise let polling commands run between write attempts on the same USB link.
        If Set_ResponseTimeAdjValue(myResponseTimeCalValue) <> 0 Then
            ' Set_ResponseTimeAdjValue returns 1 only on success, so the saved flag changes only
            ' after a confirmed write; failures leave it False and Back will still ask.
            mySaveCellFlag = True
        End If

        'ボタン使用可能にする
        Button_Enable()

        'タイマー再開
        TmrProcess.Start()

    End Sub

    ''' <summary>
    ''' サンプルファイル保存ボタンクリック時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSaveCsvFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveCsvFile.Click

        Dim list_file_name As String                '表示内容保存ファイル名
        Dim file_save_ret As Integer                'ファイル保存関数戻値

        '表示内容保存ファイル名
        list_file_name = "ResponseTime_" + Now.ToString("yyyyMMddHHmmss") + ".csv"

        'ファイル保存関数CALL
        file_save_ret = MeasureData_CsvFileSave(list_file_name)

        ' Return codes follow MeasureData_CsvFileSave: 0 saved, 1 file error, 9 dialog cancelled;
        ' only 0 marks the data as saved.
        If file_save_ret = 0 Then        'CSVPファイル保存完了
            'メッセージ表示「CSVファイル保存完了」
            DispMessage_Finish_MeasureData_FileSave()

            'CSV保存済フラグをON
            mySaveCsvFileFlag = True
        ElseIf file_save_ret = 1 Then    'CSVPファイル保存エラー
            'メッセージ表示「CSVファイル保存エラー」
            DispMessage_Error_FileSave()
        ElseIf file_save_ret = 9 Then    'CSVファイル保存キャンセル
            'メッセージ表示「CSVファイル保存キャンセル」
            DispMessage_Cancel_FileSave()
        End If


    End Sub

    ''' <summary>
    ''' 戻るボタンクリック時実行イベントプロシージャ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBack.Click

        Dim answer As MsgBoxResult  'メッセージボックス戻値

        '当画面終了
        If mySaveCsvFileFlag = False Then
            'CSV保存未の場合は保存確認
            answer = DispMessage_Query_CSVDataNotSave()
            ' Any answer other than No continues toward closing; No keeps the form open without
            ' checking the cell flag.
            If answer <> MsgBoxResult.No Then
                ' When the CSV prompt is accepted, the unwritten-value prompt must still be passed
                ' before the device is released.
                If mySaveCellFlag = False Then
                    '測定値の書き込み未の場合は書き込み確認
                    answer = DispMessage_Query_ResponseTimeAdjValueNotSave()
                    If answer <> MsgBoxResult.No Then
                        ' Usb_DeviceClose runs only on the paths that actually close the form, so
                        ' a No answer leaves the device open for further measurement.
                        Usb_DeviceClose()

                        Me.Close()
                    End If
                Else
                    Usb_DeviceClose()

                    Me.Close()
                End If
            End If
        Else
            ' With the CSV already saved, only the cell-write state decides whether to prompt
            ' before closing.
            If mySaveCellFlag = False Then
                '測定値の書き込み未の場合は書き込み確認
                answer = DispMessage_Query_ResponseTimeAdjValueNotSave()
                If answer <> MsgBoxResult.No Then
                    Usb_DeviceClose()

                    Me.Close()
                End If
            Else
                Usb_DeviceClose()

                Me.Close()
            End If
        End If

    End Sub

#End Region

#Region "サンプルタイマー関連処理関数"

    ''' <summary>
    ''' サンプル時間計測開始処理関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SampleTimer_Start()

        ' Disabling before enabling restarts the one-second interval from zero, so the first tick
        ' comes a full second after the run starts.
        With TmrSampleInterval
            .Enabled = False 'タイマー停止
            .Interval = 1000 'インターバルタイム設定(1秒) 
            .Enabled = True  'タイマー開始
        End With

        'サンプル時間初期化
        mySampleTime = 0

    End Sub

    ''' <summary>
    ''' サンプル時間計測停止処理関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SampleTimer_Stop()

        'サンプル時間カウント停止
        TmrSampleInterval.Stop()

    End Sub

    ''' <summary>
    ''' サンプル時間カウント管理処理関数
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TmrSampleInterval_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrSampleInterval.Tick

        'サンプル間隔時間チェック：上限と一致した場合、フラグON
        If myResponseTimeCalValue.LogInterval > 0 Then
            ' With a LogInterval of 0 no periodic rows are produced; only the end-of-run row is
            ' added.
            myLogIntervalTime += 1
            ' Equality rather than >= works because the counter is reset to 0 each time it fires,
            ' e.g. a 60-second limit fires at 60, 120, 180 seconds after aging.
            If myLogIntervalTime = myLogInterval_Limit Then
                myLogFlag = True
                myLogIntervalTime = 0
            End If
        End If

        'サンプル時間計測中
        'サンプル時間をカウントする
        mySampleTime += 1

        'サンプル時間チェック
        If mySampleTime = mySampleTime_Limit Then
            '計測時間終了フラグON
            mySampleTimeoutFlag = True

            ' Clears a log flag raised on the same tick, so the end of the run adds one row
            ' instead of two.
            myLogFlag = False

            'タイマー停止
            TmrSampleInterval.Stop()

        End If

    End Sub

    ''' <summary>
    ''' USB-温湿度センサーセルドーター温湿度雰囲気状態取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_CellStatus() As EnumCOMM_RESPONSE

        Dim comm_ret As EnumCOMM_RESPONSE   '温湿度センサーセルドーター状態取得結果 
        Dim recv_str As String = ""         '受信文字列 
        Dim recv_params() As String         '受信文字列分割用配列

        'RCSコマンド発行：温湿度センサーセルドーター状態要求(T-RCS)
        comm_ret = Comm_RCS(recv_str)

        '正常終了
        If comm_ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
            '温湿度センサーセルドーターステータスを取得
            '例："T-RCS,"
            recv_params = recv_str.Split(",")

            '温湿度センサーセルドーター状態取得
            myCellStatus = recv_params(1)
            ' Only the first character of field 2 is kept; anything after it in the reply is
            ' ignored.
            myCellError = recv_params(2).Substring(0, 1)
        End If

        ' The parsed fields change only when the reply was OK; on any other result the previous
        ' status values stay in place.
        Return (comm_ret)

    End Function

    ''' <summary>
    ''' USB-温湿度センサーセルドーター測定値取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_MeasureData(ByVal mode As Integer) As EnumCOMM_RESPONSE

        Dim comm_ret As EnumCOMM_RESPONSE   '温湿度センサーセルドーター状態取得結果 
        Dim recv_str As String = ""         '受信文字列 
        Dim recv_params() As String         '受信文字列分割用配列
        ' Receives each reply field as text and converts it to a number before scaling.
        Dim scaled_value As Single

        'RMMコマンド発行：温湿度センサーセルドーター測定値要求(T-RMM)
        comm_ret = Comm_RMM(mode, recv_str)

        '正常終了
        If comm_ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'T-RMMコマンドパラメータ分割(カンマ区切り)
            '例："T-RMM,○○○○,Aw,CellTemp,Temp,Humi"
            recv_params = recv_str.Split(",")

            '測定値取得
            'CellStatus/CellError
            comm_ret = recv_params(0).Substring(1, 1)

            'Aw
            scaled_value = recv_params(1)
            ' Aw is sent as thousandths, e.g. "853" becomes 0.853.
            myAw = scaled_value / 1000

            'CellTemp
            scaled_value = recv_params(2)
            ' Temperatures are sent as tenths of a degree, e.g. "251" becomes 25.1.
            myCellTemp = scaled_value / 10

            'Temp
            scaled_value = recv_params(3)
            myTemp = scaled_value / 10

            'Humi
            scaled_value = recv_params(4).Substring(0, 4)
            ' Only the first four characters of the humidity field are used, e.g. "0456" becomes
            ' 45.6, and anything after them is dropped.
            myHumi = scaled_value / 10
        End If

        ' The measured values are stored before returning even when the returned code is not OK.
        Return (comm_ret)

    End Function

    ''' <summary>
    ''' 測定値一覧リスト追加処理関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Add_MeasureData()

        Dim idx As Integer              '処理開始行インデックス

        '測定値一覧リストに行とデータ追加
        DgvMeasureData.Rows.Add()
        ' The index of the new row is the last row, so numbering stays consecutive as rows are
        ' appended.
        idx = DgvMeasureData.Rows.Count - 1
        With DgvMeasureData.Rows(idx)
            .Cells(0).Value = idx + 1                            'No
            ' Minutes since aging ended: at mySampleTime 420 the value is (420 - 60) / 60 = 6;
            ' CInt rounds halves to the nearest even number.
            .Cells(1).Value = CInt((mySampleTime - 60) / 60)     'Time
            .Cells(2).Value = myCellTemp.ToString("0.0")         'CellTemp
            .Cells(3).Value = myAw.ToString("0.000")             'Aw
            .Cells(4).Value = myTemp.ToString("0.0")             'Temp
            .Cells(5).Value = myHumi.ToString("0.0")             'Humi
        End With

        '行追加した行をCURRENT CELLにする
        DgvMeasureData.CurrentCell = DgvMeasureData.Item(0, idx)

    End Sub

#End Region

#Region "処理関数"
    ''' <summary>
    ''' USB-温湿度センサーセルドーター測定値書込処理関数
    ''' </summary>
    ''' <param name="calvalue">応答時間調整値</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Set_ResponseTimeAdjValue(ByVal calvalue As ResponseTimeCalValue_t) As Integer

        Dim comm_ret As EnumCOMM_RESPONSE   'UBS通信レスポンス
        Dim success_flag As Integer         '書き込み成功フラグ 1: 成功 0:失敗

        'リトライカウンタ初期化
        RetryCount = 0

        ' -1 means no outcome yet; every branch except a timeout below RETRY_MAX sets 0 or 1 and
        ' ends the loop.
        success_flag = -1
        Do While (success_flag = -1)

            ' Keeps the window painting while the write is repeated; the caller has disabled the
            ' buttons and stopped TmrProcess first.
            Application.DoEvents()

            Dim recv_str As String = ""         '受信文字列 

            'WRAコマンド発行：書込要求(T-WRA)
            comm_ret = Comm_WRA(calvalue, recv_str)

            Select Case comm_ret
                Case EnumCOMM_RESPONSE.COMM_RES_OK                          '正常終了
                    '書き込み成功
                    success_flag = 1
                    'メッセージ表示：書込成功
                    DispMessage_Finish_ResponseTimeAdjValue(success_flag)

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE                 'エラー：校正値範囲外
                    '書き込み失敗
                    success_flag = 0

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM                'エラー：EEPROM書き込み失敗
                    '書き込み失敗
                    success_flag = 0

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT             'エラー：コマンド不正 
                    DispMessage_Error_NotAccept()
                    '書き込み失敗
                    success_flag = 0

                ' Only a receive timeout is retried; with RETRY_MAX at 3, for example, the third
                ' timeout in a row ends the loop as a failure.
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT                     'エラー：受信データタイムアウト
                    RetryCount += 1

                    If RetryCount >= RETRY_MAX Then
                        '書き込み失敗
                        success_flag = 0
                        'メッセージ表示
                        DispMessage_Error_CommTimeout()
                    End If

                ' Any other response, including a USB I/O failure, ends the loop at once without a
                ' retry.
                Case Else                                                   'エラー：USB通信失敗
                    '書き込み失敗
                    success_flag = 0
            End Select

        Loop

        ' 1 means the cell accepted the value, 0 means it did not.
        Return success_flag

    End Function

    ''' <summary>
    ''' ファイル保存選択ダイアログ設定処理
    ''' </summary>
    ''' <param name="InitFileName">初期ファイル名</param>
    ''' <returns>0:保存完了 1:保存エラー(ファイル操作エラー) 9:保存キャンセル</returns>
    ''' <remarks></remarks>
    Private Function MeasureData_CsvFileSave(ByVal InitFileName As String) As Integer

        Dim objWriter As System.IO.StreamWriter = Nothing   'ストリームオブジェクト
        Dim i As Integer                          'インデックス
        Dim file_result As System.Windows.Forms.DialogResult 'ファイルダイアログボタン戻値
        ' Holds 0, 1 or 9 as listed in the summary and is returned unchanged to the caller.
        Dim returncode As Integer                 'ファイル操作結果

        'ファイル保存ダイアログをCSVファイル用に設定する
        With DlgFileSave
            .AddExtension = True
            .Filter = My.Resources.CSV_FILE_FILTER
            .FilterIndex = 0
            ' Starts in the folder remembered from the previous successful save.
            .InitialDirectory = DATA_SAVE_FOLDER
            .FileName = InitFileName
            .Title = My.Resources.CSV_FILE_SAVE_TITLE
        End With

        'ファイル保存ダイアログ表示 
        file_result = DlgFileSave.ShowDialog()

        ' Only OK writes a file; Cancel returns 9 and leaves the grid and flags unchanged.
        Select Case file_result
            Case System.Windows.Forms.DialogResult.OK
                Dim filepath As String = DlgFileSave.FileName    'ファイルフルパス

                ' Splitting on backslashes gives the folder parts and the file name, e.g.
                ' D:\Logs\a.csv gives D:, Logs and a.csv.
                Dim file_path_list() As String = filepath.Split("\")
                ' The last element of the split path is the bare file name written into the
                ' header.
                Dim file_name As String = file_path_list(file_path_list.GetUpperBound(0))           'ファイル名

                Try
                    ' False overwrites an existing file instead of appending, and Shift-JIS is
                    ' used for every line written.
                    objWriter = My.Computer.FileSystem.OpenTextFileWriter(filepath, False, System.Text.Encoding.GetEncoding("Shift-JIS"))

                    'ファイルヘッダ書込
                    'ファイル名
                    objWriter.WriteLine(My.Resources.TITLE_FILE_NAME & "," & file_name)

                    'センサータイプ
                    objWriter.WriteLine(My.Resources.TITLE_CELL_TYPE & "," & CELL_TYPE(SetData.ResponseTimeCal_CellType))

                    '測定時間(分)
                    objWriter.WriteLine(My.Resources.TITLE_MEASURE_TIME & "," & myResponseTimeCalValue.MeasureTime.ToString())

                    'サンプル取得間隔(分)
                    objWriter.WriteLine(My.Resources.TITLE_SAVE_INTERVAL & "," & myResponseTimeCalValue.LogInterval.ToString())

                    'CSVデータ項目ヘッダ  
                    objWriter.WriteLine(My.Resources.RESPONSE_TIME_FILE_SAVE_ITEM_TITLE)

                    '測定データ
                    Dim data_no As Integer                          'No
                    Dim data_time As Integer                        'Time
                    Dim data_aw As Single                           'Aw
                    Dim data_cell_temp As Single                    'CellTemp
                    Dim data_temp As Single                         'Temp
                    Dim data_humi As Single                         'Humi

                    Dim strWrite As String
                    ' An empty grid still produces a file with only the header lines.
                    For i = 0 To DgvMeasureData.Rows.Count - 1
                        data_no = i + 1
                        ' Grid cells hold formatted text, which is converted back to numbers here
                        ' and re-formatted with the same patterns used when the row was added.
                        data_time = DgvMeasureData.Item(1, i).Value
                        data_cell_temp = DgvMeasureData.Item(2, i).Value
                        data_aw = DgvMeasureData.Item(3, i).Value
                        data_temp = DgvMeasureData.Item(4, i).Value
                        data_humi = DgvMeasureData.Item(5, i).Value

                        ' The row number is rebuilt from the loop index rather than read from
                        ' column 0, so it always runs 1, 2, 3 in grid order.
                        strWrite = String.Format("{0},{1},{2},{3},{4},{5}", data_no.ToString, data_time.ToString, data_cell_temp.ToString("0.0"), data_aw.ToString("0.000"), data_temp.ToString("0.0"), data_humi.ToString("0.0"))

                        'ファイル書込
                        objWriter.WriteLine(strWrite)

                    Next

                    objWriter.Flush()
                    objWriter.Close()

                    'データファイル保存フォルダ更新
                    DataSaveFolder = ""
                    ' Joins every part except the file name with a trailing backslash, so
                    ' D:\Logs\a.csv leaves D:\Logs\ as the next starting folder.
                    For i = 0 To file_path_list.GetUpperBound(0) - 1
                        DataSaveFolder &= file_path_list(i) & "\"
                    Next
                    ' The registry update is inside the Try, so its failure also reports the save
                    ' as a file error even though the CSV was written.
                    Reg_Save_DataSaveFolder()

                    '正常終了
                    returncode = 0
                Catch ex As Exception
                    ' Any exception in the block, including the registry save, is reported as a
                    ' file error, and the file is let go.
                    If objWriter IsNot Nothing Then objWriter.Close()
                    returncode = 1  'ファイル操作エラー
                End Try

            Case System.Windows.Forms.DialogResult.Cancel
                ' 9 tells the caller to show the cancel message and leave mySaveCsvFileFlag
                ' unchanged.
                returncode = 9
        End Select

        'ファイル操作結果を返す
        Return returncode

    End Function

#End Region

#Region "表示処理関数"

    ''' <summary>
    ''' ボタン使用不能
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Button_Disable()

        'スピンボタン
        UdMeasureTime.Enabled = False                       '測定時間スピンボックス
        UdLoggingTime.Enabled = False                       'ログ取得間隔スピンボックス
        ' Disabling the group blocks both cell-type options, so the run's cell type cannot change
        ' while it is active.
        GrpCellType.Enabled = False                         'センサセルタイプグループボックス

        'ボタン
        BtnSaveCsvFile.Enabled = False                      'CSV保存
        BtnSaveCell.Enabled = False                         '校正値書込み
        ' Back is disabled during a run, so the only way to leave mid-run is closing the window,
        ' which stops both timers.
        BtnBack.Enabled = False                             '戻る

    End Sub

    ''' <summary>
    ''' ボタン使用可能
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Button_Enable()

        UdMeasureTime.Enabled = True                        '測定時間スピンボックス

        UdLoggingTime.Enabled = True                        'ログ取得間隔スピンボックス

        GrpCellType.Enabled = True                          'センサセルタイプグループボックス

        BtnSaveCsvFile.Enabled = True                       'CSV保存
        ' The adjustment label is filled only by MyProc_Measure and cleared by MyDisp_CellReady
        ' and MyProc_Idle, so writing is offered only while a finished result is shown.
        If LblResponseTimeAdjValue.Text <> "" Then
            BtnSaveCell.Enabled = True                      '校正値書込み
        End If
        BtnBack.Enabled = True                              '戻る

    End Sub

    ''' <summary>
    ''' 動作管理処理関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TmrProcess_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrProcess.Tick
        '温湿度センサーセルドーター状態要求

        Dim comm_ret As EnumCOMM_RESPONSE

        'インターバルタイマー停止
        TmrProcess.Stop()

        ' TmrProcess is stopped above so a slow USB exchange cannot overlap with the next tick; it
        ' is restarted at the end unless the form is closing.
        comm_ret = Get_CellStatus()
        ' Non-OK results other than an I/O error fall through to the restart, so the poll is
        ' simply repeated on the next tick.
        If comm_ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
            '正常終了
            If myProcStatus <> 0 And myProcStatus <> 4 Then  'Idle・サンプル終了以外
                'RMM要求：測定データ取得
                comm_ret = Get_MeasureData(0)
                ' The values were already stored by Get_MeasureData; this check only decides
                ' whether they are displayed.
                If comm_ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    '表示処理：測定値
                    MyDisp_MeasureData()
                End If
            End If

            'サンプル間隔時間経過またはサンプル時間終了ならば測定値を一覧に追加
            If myLogFlag = True Or mySampleTimeoutFlag = True Then
                ' On the tick that ends the run the row is added first, then the end flag is
                ' handed to MyProc_Measure in the same tick, so the last row and the result use
                ' the same reading.
                If mySampleTimeoutFlag = True Then
                    '測定終了
                    myMeasureEndFlag = True
                End If

                '測定値取得項目初期化
                myLogFlag = False            'サンプル間隔時間(秒)経過フラグ
                ' Both flags are cleared together so one tick adds at most one row.
                mySampleTimeoutFlag = False  'サンプル時間終了フラグ

                '測定値を一覧に追加
                Add_MeasureData()
            End If

            '処理ステータスをもとに処理実行
            Select Case myProcStatus
                ' Idle waits for the cell to report aging before starting the sample timer.
                Case 0
                    'Idle
                    MyProc_Idle()
                Case 1
                    'エージング中
                    MyProc_Aging()
                ' Waits until the reference time for the chosen cell type and stores the reference
                ' Aw reading.
                Case 2
                    'エージング終了待ち
                    'センサセルサンプリング開始
                    MyProc_MeasureWait()
                ' Waits for the end flag and then computes the adjustment value.
                Case 3
                    'サンプル中
                    MyProc_Measure()
                ' Keeps the result on screen until the cell reports it is no longer executing.
                Case 4
                    'サンプル終了
                    MyProc_MeasureFinish()
                ' Reached from states 1 to 3 when the cell stops executing during a run.
                Case 99
                    'サンプルキャンセル
                    'Idel状態にし、表示を初期状態にする
                    MyProc_MeasureCancel()
            End Select
        Else
            '通信エラー
            If comm_ret = EnumCOMM_RESPONSE.COMM_RES_IO_ERROR Then
                'USB通信失敗
                'USB関連の不具合でアプリケーションは終了させる対応
                'USBは途中抜き可の為、線が抜けた時の処理が必要になる為。
                myCommErrorFlag = True

                ' Closing runs the Closing handler, which stops both timers and shows the
                ' communication error message because myCommErrorFlag is set.
                Me.Close()

                ' Exit Sub skips the timer restart below so no further polling is attempted on a
                ' failed connection.
                Exit Sub
            End If
        End If

        '変更時のみ処理
        If myProcStatus_Prev <> myProcStatus Then
            ' State 99 is never stored as the previous state, so after a cancel the previous value
            ' reflects the last real state.
            If myProcStatus <> 99 Then  '99:キャンセル
                myProcStatus_Prev = myProcStatus
            End If
        End If

        '測定値表示(秒)
        PrgSampleTime.Value = mySampleTime

        'インターバルタイマー再開
        TmrProcess.Start()

    End Sub


    ''' <summary>
    ''' 処理関数：Idle処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_Idle()

        ' Settings are captured only at this moment, so changes made on screen before the cell
        ' starts aging are the ones used for the run.
        If myCellStatus = EnumCELL_STATE.STATUS_AGING Then 'エージング中
            '測定一覧リストクリア
            DgvMeasureData.Rows.Clear()

            'ボタン使用不能処理
            Button_Disable()

            'ステータス表示：エージング中
            MyDisp_Aging()

            '設定値を画面から変数にコピー
            SetData.ResponseTimeCal_MeasureTime = UdMeasureTime.Value    '測定時間
            ' Stores the screen settings for the program and then in the registry, so the next
            ' time the form loads it shows these values.
            SetData.ResponseTimeCal_LogInterval = UdLoggingTime.Value   'ログ取得間隔
            If OptCellType_SHT3x.Checked = True Then                    'センサセルタイプ
                SetData.ResponseTimeCal_CellType = EnumCELL_TYPE.TYPE_SHT3x
            Else
                SetData.ResponseTimeCal_CellType = EnumCELL_TYPE.TYPE_AD
            End If

            '設定値をレジストリに保存
            Reg_Save_Setup()

            '設定値を変数にコピー
            myResponseTimeCalValue.MeasureTime = UdMeasureTime.Value
            myResponseTimeCalValue.LogInterval = UdLoggingTime.Value

            'サンプル時間設定上限値設定(秒)：(分⇒秒変換⇒エージング時間60秒を加算)
            mySampleTime_Limit = myResponseTimeCalValue.MeasureTime * 60
            ' Adds the 60 seconds of aging that MyProc_Aging waits for, e.g. 5 minutes gives 360
            ' seconds.
            mySampleTime_Limit += 60

            'ログ取得間隔上限値設定(秒)：(分⇒秒変換)
            myLogInterval_Limit = myResponseTimeCalValue.LogInterval * 60

            'プログレスバーに計測時間設定 
            PrgSampleTime.Maximum = mySampleTime_Limit
            ' The progress bar runs from 0 to the full run length including aging.
            PrgSampleTime.Value = 0

            'ログインターバル(秒)
            myLogIntervalTime = 0

            ' An end flag left by a run that was cancelled in state 3 must not end this run.
            myMeasureEndFlag = False

            '測定値初期化
            LblMeasure5minValue.Text = ""      '5分経過時温度センサー値
            LblMeasureTimeValue.Text = ""      '測定時間経過時温度センサー値
            ' Clearing the adjustment label also keeps BtnSaveCell disabled the next time
            ' Button_Enable runs, until a new result exists.
            LblResponseTimeAdjValue.Text = ""  '応答時間調整値

            '計測時間カウント開始
            SampleTimer_Start()

            '温湿度センサーセルドーター測定実行(エージング中へ)
            myProcStatus = 1
        End If

    End Sub

    ''' <summary>
    ''' 処理関数：Aging中処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_Aging()

        ' The cell stopping during aging sends the run to cancel instead of waiting for the 60
        ' seconds.
        If myCellStatus = EnumCELL_STATE.STATUS_NO_EXECUTE Then     '測定を行っていない
            'サンプル時間カウント停止
            SampleTimer_Stop()

            '測定キャンセル処理へ
            myProcStatus = 99
        Else
            ' 60 seconds on the sample timer marks the end of aging and the move to state 2.
            If mySampleTime >= 60 Then  'エージング終了後
                'ステータス表示：サンプル中
                MyDisp_Sampling()

                '処理状態遷移
                myProcStatus = 2
            End If
            'サンプル間隔時間(秒)管理変数初期化
            myLogIntervalTime = 0
        End If

    End Sub

    ''' <summary>
    ''' 処理関数：サンプル開始待ち処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_MeasureWait()

        ' The cell stopping before the reference time is reached also cancels the run.
        If myCellStatus = EnumCELL_STATE.STATUS_NO_EXECUTE Then     '測定を行っていない
            'サンプル時間カウント停止
            SampleTimer_Stop()

            '測定キャンセル処理へ
            myProcStatus = 99
        ElseIf SetData.ResponseTimeCal_CellType = EnumCELL_TYPE.TYPE_SHT3x Then     'センサセルタイプがSHT3xの場合
            ' 360 seconds is 60 of aging plus 300 of sampling; with the SHT3x minimum of 5 minutes
            ' the run limit is also 360, so the end flag never comes before the reference reading.
            If mySampleTime >= 360 Then
                '測定値記憶            
                myResponseTimeCalValue.Measure5MinValue = myAw
                LblMeasure5minValue.Text = myResponseTimeCalValue.Measure5MinValue.ToString("0.000")

                '処理状態遷移
                myProcStatus = 3
            End If
        ElseIf SetData.ResponseTimeCal_CellType = EnumCELL_TYPE.TYPE_AD Then        'センサセルタイプがADの場合
            ' 600 seconds is 60 of aging plus 540 of sampling; the AD minimum of 9 minutes gives a
            ' run limit of exactly 600.
            If mySampleTime >= 600 Then
                '測定値記憶            
                myResponseTimeCalValue.Measure5MinValue = myAw
                ' The stored reference uses the Aw read earlier in the same tick.
                LblMeasure5minValue.Text = myResponseTimeCalValue.Measure5MinValue.ToString("0.000")

                '処理状態遷移
                myProcStatus = 3
            End If
        End If

    End Sub

    ''' <summary>
    ''' 処理関数：Measure処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_Measure()

        ' The cell stopping before the end flag arrives cancels the run, and no adjustment value
        ' is produced.
        If myCellStatus = EnumCELL_STATE.STATUS_NO_EXECUTE Then     '測定を行っていない
            'サンプル時間カウント停止
            SampleTimer_Stop()

            '測定キャンセル処理へ
            myProcStatus = 99
        ElseIf myMeasureEndFlag = True Then
            'フラグ初期化
            myMeasureEndFlag = False

            '測定時間経過時校正値記憶
            myResponseTimeCalValue.MeasureTimeValue = myAw
            LblMeasureTimeValue.Text = myResponseTimeCalValue.MeasureTimeValue.ToString("0.000")

            '応答時間調整値計算
            myResponseTimeCalValue.AdjValue = myResponseTimeCalValue.MeasureTimeValue - myResponseTimeCalValue.Measure5MinValue
            ' The adjustment is the end reading minus the reference reading, e.g. 0.760 - 0.740
            ' gives 0.020.
            LblResponseTimeAdjValue.Text = myResponseTimeCalValue.AdjValue.ToString("0.000")

            'CSV保存済と書込済フラグを初期化
            mySaveCsvFileFlag = False
            ' Both flags go False so that Back asks before leaving with an unsaved file or an
            ' unwritten value.
            mySaveCellFlag = False

            'ボタン使用可能処理
            Button_Enable()

            'ステータス表示：サンプル終了
            MyDisp_SampleFinish()

            ' Moving to 4 also stops further measurement reads, because TmrProcess_Tick skips them
            ' in states 0 and 4.
            myProcStatus = 4
        End If

    End Sub

    ''' <summary>
    ''' 処理関数：Measure完了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_MeasureFinish()

        ' The result stays available for saving and writing until the cell reports it is not
        ' executing.
        If myCellStatus = EnumCELL_STATE.STATUS_NO_EXECUTE Then     '測定を行っていない
            'サンプル時間カウント停止
            SampleTimer_Stop()

            'メッセージ表示：「温湿度センサセル準備完了」
            MyDisp_CellReady()

            'ボタン使用不能処理
            BtnSaveCell.Enabled = False

            ' MyDisp_CellReady has already set the status to 0 and set mySaveCellFlag, so once the
            ' cell stops Back no longer asks about the unwritten value.
            myProcStatus = 0
        End If

    End Sub

    ''' <summary>
    ''' 処理関数：Measureキャンセル処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyProc_MeasureCancel()

        'メッセージ表示：「温湿度センサセル準備完了」
        MyDisp_CellReady()

        'ボタン使用可能
        Button_Enable()

        ' Button_Enable runs after the labels were cleared, so BtnSaveCell stays disabled after a
        ' cancel.
        myProcStatus = 0

    End Sub

    ''' <summary>
    ''' 状態表示処理：温湿度センサーセルドーター準備完了/Idle中
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyDisp_CellReady()
        LblMessage.TextAlign = ContentAlignment.MiddleCenter
        LblMessage.Text = My.Resources.MSG_STATUS_CELL_READY     '"温湿度センサセル準備完了"
        LblAw.Text = ""                                          'Aw
        LblCellTemp.Text = ""                                    'センサ部温度

        LblMeasure5minValue.Text = ""                            '5分経過時温度センサー値
        LblMeasureTimeValue.Text = ""                            '測定時間経過時温度センサー値

        LblResponseTimeAdjValue.Text = ""                        '応答時間調整値

        'メモリセル書込済フラグとボタン状態をエージング中と同じ状態になるよう設定
        BtnSaveCell.Enabled = False                              'メモリセル書込ボタン
        ' With no result on screen there is nothing to write, so Back must not ask about it.
        mySaveCellFlag = True                                    'メモリセル書込済フラグ


        ' -1 differs from every real state, so the next tick always counts as a status change.
        myProcStatus_Prev = -1   'メイン処理ステータス(前回)
        myProcStatus = 0
        ' Resetting the counter also empties the progress bar on the next tick.
        mySampleTime = 0         'サンプル時間

    End Sub

    ''' <summary>
    ''' 状態表示処理：エージング中
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyDisp_Aging()

        LblMessage.TextAlign = ContentAlignment.MiddleCenter
        LblMessage.Text = My.Resources.MSG_STATUS_AGING          '"エージング中"

    End Sub

    ''' <summary>
    ''' 状態表示処理：サンプル中
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyDisp_Sampling()

        LblMessage.TextAlign = ContentAlignment.MiddleCenter
        LblMessage.Text = My.Resources.MSG_STATUS_SAMPLING       '"サンプル中"

    End Sub

    ''' <summary>
    ''' 状態表示処理：サンプル終了
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyDisp_SampleFinish()

        LblMessage.TextAlign = ContentAlignment.MiddleLeft
        LblMessage.Text = My.Resources.MSG_STATUS_SAMPLE_FINISH  '"サンプル終了"

    End Sub

    ''' <summary>
    ''' 測定データ表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyDisp_MeasureData()

        ' During aging Aw is shown as dashes and only the cell temperature is displayed.
        If myProcStatus = 1 Then  'エージング中
            LblAw.Text = "- - - -"
            LblCellTemp.Text = myCellTemp.ToString("0.0")
        Else
            LblAw.Text = myAw.ToString("0.000")
            LblCellTemp.Text = myCellTemp.ToString("0.0")
        End If

    End Sub

#End Region

#Region "Optionボタン処理"

    ''' <summary>
    ''' センサセルタイプSHT3x選択Option選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OptCellType_SHT3x_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCellType_SHT3x.CheckedChanged
        If OptCellType_SHT3x.Checked = True Then
            ' 5 minutes plus 60 seconds of aging gives a 360-second limit, matching the SHT3x
            ' reference time in MyProc_MeasureWait; a lower current value is lifted to the new
            ' minimum.
            UdMeasureTime.Minimum = 5
        End If
    End Sub

    ''' <summary>
    ''' センサセルタイプAD選択OptionOptionボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OptCellType_AD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCellType_AD.CheckedChanged
        If OptCellType_AD.Checked = True Then
            ' 9 minutes plus 60 seconds of aging gives a 600-second limit, matching the AD
            ' reference time in MyProc_MeasureWait.
            UdMeasureTime.Minimum = 9
        End If
    End Sub

#End Region

End Class
