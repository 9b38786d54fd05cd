''' <summary>
''' Holds the application-wide constants, resource-backed label arrays and enums that the other
''' modules read. These cover device and file identifiers, fixed folder and file paths, bilingual
''' column titles, input length limits, display formats, serial control codes, retry counts,
''' timeouts, and response, cell and message codes. The label arrays are ordinary public fields,
''' filled from My.Resources when the module is first used. They are read by index, matching an enum
''' or the order noted beside them, so adding or reordering an entry means changing its partner as
''' well. No logic runs here beyond those initializers.
''' </summary>
Module modConst
    Public Const APP_NAME As String = "VELVADOR-TORRAREL"                          ' アプリケーション名
    Public Const TARGET_DEVICE_NAME As String = "AW-2"                  ' 対象デバイス名
    Public Const DEVICE_CHECK_CODE As String = "AW2"                    ' デバイスチェックコード
    Public Const USB_DEVICE_NAME As String = "COMM-01"                  ' USBデバイス名
    Public Const REGISTRY_VERSION As String = "0.01"                    ' レジストリバージョン
    Public Const SYSTEM_PASSWORD As String = "<SYSTEM_PASSWORD>"        ' 設定変更時パスワード(システム管理者) 
    Public Const AXIS_X_TYPE_DATETIME As Boolean = True                 ' X軸データ型(日時)
    ''' <summary>
    ''' Three standard-solution points are measured in one cell calibration; anything that counts
    ''' calibration points against this value changes with it.
    ''' </summary>
    Public Const MAX_POINT_AW As Integer = 3                            ' セル校正測定時標準液点数

    ''' <summary>
    ''' The folder path is a literal, and ERROR_LOG_FILE repeats it, so changing the folder here
    ''' does not move the error log.
    ''' </summary>
    Public Const DATA_SAVE_FOLDER As String = "C:\VELVADOR-TORRAREL\Data"          ' 測定データ保存フォルダー
    ''' <summary>
    ''' The extension includes the leading dot, so it is appended to a file name as is; the two cell
    ''' data extensions below follow the same rule.
    ''' </summary>
    Public Const DATA_FILE_EXT As String = ".csv"                       ' 測定データファイル拡張子
    Public Const DATA_FILE_LIST_MAX As Integer = 10                     ' 測定データ保存ファイル一覧表示数
    Public Const USER_CELL_DATA_FILE_EXT As String = ".awcell"          ' セルデータファイル拡張子
    Public Const MAKER_CELL_DATA_FILE_EXT As String = ".awmaker"        ' セルデータファイル拡張子(工場用)
    Public Const ERROR_LOG_FILE As String = "C:\VELVADOR-TORRAREL\Data\ErrorLog.txt"   ' ErrorLogファイル出力
    ''' <summary>
    ''' Arrays cannot be Const, so these are fields filled from resources once, when the module is
    ''' first used; a later UI culture change does not update their text. Index 0 is the "none"
    ''' label and index 1 the "yes" label.
    ''' </summary>
    Public CSV_CELL_COEFS_ALARM() As String = {My.Resources.MSG_NONE,
                                               My.Resources.MSG_YES}
    ''' <summary>
    ''' Same two-entry layout as CSV_CELL_COEFS_ALARM: index 0 is the "none" label and index 1 the
    ''' "yes" label.
    ''' </summary>
    Public CSV_CELL_TEMP_ERROR() As String = {My.Resources.MSG_NONE,
                                              My.Resources.MSG_YES}
    ''' <summary>
    ''' Index 0 is the two-digit label and index 1 the three-digit label, in the same order as
    ''' AW_FORMAT_2DIGIT and AW_FORMAT_3DIGIT.
    ''' </summary>
    Public CSV_AW_DISP_DIGIT() As String = {My.Resources.AW_DISP_2DIGIT,
                                            My.Resources.AW_DISP_3DIGIT}
    ''' <summary>
    ''' Index 0 is quick mode and 1 is stability mode; PRINT_MEASURE_MODE holds the same two
    ''' resources in the same order.
    ''' </summary>
    Public CSV_MEASURE_MODE() As String = {My.Resources.MSG_MODE_QUICK,
                                           My.Resources.MSG_MODE_STABILITY}
    ''' <summary>
    ''' Five status texts indexed 0 to 4; entry 0 comes from the same resource as
    ''' CELL_STATUS_DISCONNECT, so the two always show the same text.
    ''' </summary>
    Public CELL_STATUS() As String = {My.Resources.CELL_STATUS_0,
                                      My.Resources.CELL_STATUS_1,
                                      My.Resources.CELL_STATUS_2,
                                      My.Resources.CELL_STATUS_3,
                                      My.Resources.CELL_STATUS_4}
    ''' <summary>
    ''' Five entries indexed 0 to 4, while USER_LINE_TYPE below has only three, so an index of 3 or
    ''' 4 that is valid here is out of range there.
    ''' </summary>
    Public LINE_TYPE() As String = {My.Resources.LINE_TYPE_0,
                                    My.Resources.LINE_TYPE_1,
                                    My.Resources.LINE_TYPE_2,
                                    My.Resources.LINE_TYPE_3,
                                    My.Resources.LINE_TYPE_4}
    Public USER_LINE_TYPE() As String = {My.Resources.USER_LINE_TYPE_0,
                                         My.Resources.USER_LINE_TYPE_1,
                                         My.Resources.USER_LINE_TYPE_2}
    ''' <summary>
    ''' Index 0 is the capacitive type and index 1 the electrical-resistance type, matching
    ''' TYPE_SHT3x = 0 and TYPE_AD = 1 in EnumCELL_TYPE.
    ''' </summary>
    Public CELL_TYPE() As String = {My.Resources.CELL_TYPE_CAPACITIVE,
                                    My.Resources.CELL_TYPE_ELECTRICAL_REGISTANCE}
    Public PRINT_MEASURE_MODE() As String = {My.Resources.MSG_MODE_QUICK,
                                             My.Resources.MSG_MODE_STABILITY}

    ''' <summary>
    ''' Same text as CELL_STATUS(0), read from the same resource.
    ''' </summary>
    Public CELL_STATUS_DISCONNECT As String = My.Resources.CELL_STATUS_0    'セルステータス(切断)

    '各項目タイトル(日本語)
    Public Const TITLE_FILE_NAME As String = "ファイル名"
    ''' <summary>
    ''' Each Japanese title is paired with an _EN constant holding its English text, so a heading
    ''' added for one language needs its partner as well.
    ''' </summary>
    Public Const TITLE_FILE_NAME_EN As String = "File Name"
    Public Const TITLE_SAVE_FILE_NAME As String = "保存ファイル名"
    Public Const TITLE_SAVE_FILE_NAME_EN As String = "Save File Name"
    Public Const TITLE_MEASURE_MODE As String = "測定モード"
    Public Const TITLE_MEASURE_MODE_EN As String = "Measurement Mode"
    Public Const TITLE_PERSON As String = "記録者"
    Public Const TITLE_PERSON_EN As String = "Recorder"
    Public Const TITLE_COMMENT As String = "備考"
    Public Const TITLE_COMMENT_EN As String = "Comments"
    Public Const TITLE_OPERATOR As String = "作業者名"
    Public Const TITLE_OPERATOR_EN As String = "Operator's name"
    Public Const TITLE_MEASURE_DATETIME As String = "測定日時"
    Public Const TITLE_MEASURE_DATETIME_EN As String = "Measurement Date & Time"
    Public Const TITLE_SERIAL_NO As String = "シリアル番号"
    Public Const TITLE_SERIAL_NO_EN As String = "Serial No."
    Public Const TITLE_MEASURE_VALUE As String = "測定値"
    Public Const TITLE_MEASURE_VALUE_EN As String = "Measurement Value"
    Public Const TITLE_AW_VALUE As String = "水分活性[aw]"
    Public Const TITLE_AW_VALUE_EN As String = "Water Activity"
    Public Const TITLE_CELL_TEMP_VALUE As String = "セル内温度[℃]"
    Public Const TITLE_CELL_TEMP_VALUE_EN As String = "In-Cell Temp.[℃]"
    Public Const TITLE_TEMP_VALUE As String = "温度[℃]"
    Public Const TITLE_TEMP_VALUE_EN As String = "Temp.[℃]"
    Public Const TITLE_HUMI_VALUE As String = "湿度[%RH]"
    Public Const TITLE_HUMI_VALUE_EN As String = "Humidity [%RH]"
    Public Const TITLE_CELL_COEFS_ALARM As String = "校正係数警報"
    Public Const TITLE_CELL_COEFS_ALARM_EN As String = "Calibration Factor Alert"
    Public Const TITLE_CELL_TEMP_ERROR As String = "セル内温度変動"
    Public Const TITLE_CELL_TEMP_ERROR_EN As String = "In-Cell Temp. Fluctuation"
    Public Const TITLE_AW_DISP_DIGIT As String = "水分活性表示桁数"
    Public Const TITLE_AW_DISP_DIGIT_EN As String = "Number of display digits for Water Activity"
    Public Const TITLE_CELL_TEMP_MIN As String = "セル内温度最小値[℃]"
    Public Const TITLE_CELL_TEMP_MIN_EN As String = "Min. In-Cell Temp. [℃]"
    Public Const TITLE_CELL_TEMP_MAX As String = "セル内温度最大値[℃]"
    Public Const TITLE_CELL_TEMP_MAX_EN As String = "Max. In-Cell Temp. [℃]"
    Public Const TITLE_LOG_DATA_COUNT As String = "データ数"
    Public Const TITLE_LOG_DATA_COUNT_EN As String = "Number of Data"
    Public Const TITLE_LOG_INTERVAL As String = "記録間隔[秒]"
    Public Const TITLE_LOG_INTERVAL_EN As String = "Logging Interval [sec.]"
    Public Const TITLE_MEASURE_LOG As String = "測定ログ"
    Public Const TITLE_MEASURE_LOG_EN As String = "Measurement Log"
    Public Const TITLE_CELL_DATA_FILE As String = "セルデータファイル"
    Public Const TITLE_CELL_DATA_FILE_EN As String = "Sample Cell Data File"
    Public Const TITLE_MEASURE_TIME As String = "測定時間[分]"
    Public Const TITLE_MEASURE_TIME_EN As String = "Measurement Time [min.]"
    Public Const TITLE_SAVE_INTERVAL As String = "保存周期[分]"
    Public Const TITLE_SAVE_INTERVAL_EN As String = "Saving Interval [min.]"
    Public Const TITLE_JUDGE_TIME As String = "安定時間[分]"
    Public Const TITLE_JUDGE_TIME_EN As String = "Stabilization Time [min.]"
    Public Const TITLE_JUDGE_RANGE As String = "許容値aw"
    Public Const TITLE_JUDGE_RANGE_EN As String = "Tolerance aw"
    Public Const TITLE_CELL_QUICK_COEFS As String = "クイックモード校正係数"
    Public Const TITLE_CELL_QUICK_COEFS_EN As String = "Quick Mode Calibration Factor"
    Public Const TITLE_CELL_STABILITY_COEFS As String = "スタビリティモード校正係数"
    Public Const TITLE_CELL_STABILITY_COEFS_EN As String = "Stability Mode Calibration Factor"
    Public Const TITLE_MEASURE_5MIN_VALUE As String = "5分経過時測定値"
    Public Const TITLE_MEASURE_5MIN_VALUE_EN As String = "Measured Value after 5 minutes"
    Public Const TITLE_MEASURE_REGULATION_TIME_VALUE As String = "規定時間経過時測定値"
    Public Const TITLE_MEASURE_REGULATION_TIME_VALUE_EN As String = "Measured Value after Regulation Time"
    Public Const TITLE_MEASURE_TIME_VALUE As String = "測定時間経過時測定値"
    Public Const TITLE_MEASURE_TIME_VALUE_EN As String = "Measured Value after Measurement Time"
    Public Const TITLE_RESPONSE_TIME_ADJ_VALUE As String = "応答時間補正値"
    Public Const TITLE_RESPONSE_TIME_ADJ_VALUE_EN As String = "Response Time Calibration Value"
    Public Const TITLE_MAKER_CELL_DATA_FILE As String = "メーカーセルデータファイル"
    Public Const TITLE_MAKER_CELL_DATA_FILE_EN As String = "Sample Cell Data File for manufacturer"
    Public Const TITLE_MAKER_CELL_QUICK As String = "クイックモード補正係数"
    Public Const TITLE_MAKER_CELL_QUICK_EN As String = "Quick Mode Calibration Factor"
    Public Const TITLE_MAKER_CELL_STABILITY As String = "スタビリティモード補正係数"
    Public Const TITLE_MAKER_CELL_STABILITY_EN As String = "Stability Mode Calibration Factor"
    Public Const TITLE_STDAW As String = "基準水分活性"
    Public Const TITLE_STDAW_EN As String = "Standard Water Activity"

    '各制限値
    Public Const LIMIT_CONSTRUCTION_NAME_LENGTH As Integer = 46 '工事名
    ''' <summary>
    ''' The four name-type fields share a limit of 46, while the free-text comment field allows 400.
    ''' </summary>
    Public Const LIMIT_MEASURE_LOCATION_LENGTH As Integer = 46  '測定場所
    Public Const LIMIT_MEASURE_COMPANY_LENGTH As Integer = 46   '測定会社
    Public Const LIMIT_PERSON_LENGTH As Integer = 46            '記録者
    Public Const LIMIT_COMMENT_LENGTH As Integer = 400          '備考

    '各単位文字
    Public Const EDIT_VALUE_AW_MIN As Integer = 0               'Awパラメータ最小
    ''' <summary>
    ''' Together with the minimum of 0, this bounds editable water activity parameters to the range
    ''' 0 to 1 aw, both ends given as whole numbers.
    ''' </summary>
    Public Const EDIT_VALUE_AW_MAX As Integer = 1               'Awパラメータ最大
    Public Const EDIT_VALUE_AW_UNIT As String = "aw"            'Awパラメータ単位文字

    '温度データ桁表示
    Public Const TEMP_FORMAT As String = "0.0"

    '湿度データ桁表示
    Public Const HUMI_FORMAT As String = "0.0"

    '水分活性データ桁表示
    Public Const AW_FORMAT_2DIGIT As String = "0.00 "
    ''' <summary>
    ''' The two-digit format ends in a space, so 0.8527 shows as "0.85 " and keeps the same
    ''' five-character width as "0.853" from the three-digit format.
    ''' </summary>
    Public Const AW_FORMAT_3DIGIT As String = "0.000"
    ''' <summary>
    ''' Fixed at three decimals whatever display digits are chosen; the measurement tables format
    ''' water activity with it.
    ''' </summary>
    Public Const AW_FORMAT As String = "0.000"

    '水分活性測定精度データ桁表示
    Public Const RANGE_FORMAT As String = "0.0000"

    '水分活性校正係数データ桁表示
    Public Const COEFS_FORMAT As String = "0.00000"

    '測定ログ日時表示桁
    Public Const LOGDATA_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"

    'シリアル番号表示桁
    Public Const SERIAL_NO_FORMAT As String = "000000"

    '通信制御文字
    Public Const SOH As Short = 1
    ''' <summary>
    ''' Values are the standard ASCII control codes: STX 2, ETX 3, EOT 4, ACK 6 and NAK 21.
    ''' </summary>
    Public Const STX As Short = 2
    Public Const ETX As Short = 3
    Public Const EOT As Short = 4
    Public Const ACK As Short = 6
    Public Const NAK As Short = 21
    ''' <summary>
    ''' ChrW of a constant is itself a constant expression, which is why these one-character strings
    ''' can be Const; SOH, ACK and NAK have no string form here.
    ''' </summary>
    Public Const CHR_STX As String = ChrW(STX)
    Public Const CHR_ETX As String = ChrW(ETX)
    Public Const CHR_EOT As String = ChrW(EOT)

    'リトライ回数
    Public Const RETRY_MAX As Short = 3
    ''' <summary>
    ''' Separate from RETRY_MAX and larger: 10 attempts while waiting for a cell connection against
    ''' 3 for ordinary retries.
    ''' </summary>
    Public Const RETRY_CELL_CONNECT_WAIT As Short = 10

    '通信タイムアウト
    Public Const COMM_RECEIVEDATA_TIMEOUT As Integer = 500
    ''' <summary>
    ''' Relative to the ordinary receive timeout of 500, a save response waits twice as long, a log
    ''' data receive six times and a log erase twenty times.
    ''' </summary>
    Public Const COMM_DATASAVE_RESPONSE_TIMEOUT As Integer = 1000
    Public Const COMM_LOG_ERASE_TIMEOUT As Integer = 10000
    Public Const COMM_LOG_DATA_RECEIVE_TIMEOUT As Integer = 3000

    Public Const MSG_BLANK As String = ""

    '送信データID
    Public Enum EnumCOMM_RESPONSE As Integer
        ''' <summary>
        ''' Zero is success and the positive members are error codes, with no member for 6 or 7. The
        ''' negative members cover cancel, timeout, failed erase and communication failure, so the
        ''' sign alone separates them from the positive codes.
        ''' </summary>
        COMM_RES_OK = &H0                       'OK
        COMM_RES_ERROR_FORMAT = &H1            'フォーマット指定エラー
        COMM_RES_ERROR_VALUE = &H2             '実行前パラメータエラー
        COMM_RES_ERROR_EEPROM = &H3            'ROMライタ書き込みエラー
        COMM_RES_ERROR_NOTACCEPT = &H4         '受入れ拒否エラー
        COMM_RES_ERROR_DATA = &H5              'データエラー
        COMM_RES_ERROR_CMD_VOID = &H8          'Vコマンドエラー
        COMM_RES_ERROR_CMD = &H9               'コマンドエラー
        COMM_RES_CANCEL = -&H1                  'キャンセル
        COMM_RES_TIMEOUT = -&H2                 'タイムアウトエラー
        COMM_RES_ERASE_NG = -&H3                '消去不震エラー
        COMM_RES_IO_ERROR = -&H4                '通信エラー
    End Enum

    'センサセルタイプ(CELL_TYPE()の添字)
    Public Enum EnumCELL_TYPE As Integer
        ''' <summary>
        ''' These values double as indices into CELL_TYPE, so renumbering them changes which label a
        ''' cell type shows.
        ''' </summary>
        TYPE_SHT3x = 0                          '静電容量式
        TYPE_AD = 1                             '電気抵抗式
    End Enum

    'センサセル状態(RCS応答のフィールド1)
    Public Enum EnumCELL_STATE As Integer
        ''' <summary>
        ''' Only two states have members; any other state value cast to this enum stays an unnamed
        ''' number.
        ''' </summary>
        STATUS_NO_EXECUTE = 0                   '測定を行っていない
        STATUS_AGING = 1                        'エージング中
    End Enum

    'USBデバイス接続チェック結果(Comm_DeviceCheck)
    Public Enum EnumDEVICE_CHECK As Integer
        ''' <summary>
        ''' Only success has a member, so a result can be compared only with DEVICE_CHECK_OK;
        ''' failure values have no names.
        ''' </summary>
        DEVICE_CHECK_OK = 0                     '接続OK
    End Enum

    'メイン画面メッセージ
    Public Enum EnumMSGID As Integer
        ''' <summary>
        ''' Members take implicit values 0 to 10 in declaration order. MSGID_BLANK is 0, the default
        ''' for an unset variable, and inserting a member shifts every later value.
        ''' </summary>
        MSGID_BLANK                 '表示なし
        MSGID_NO_SAMPLE             '※未選択※ セルデータファイル未選択時
        MSGID_NO_FINISH_POINT       '補正未了項目あり 測定点不足時
        MSGID_EXEC_SAMPLE           '測定中です。・・・ 測定中
        MSGID_STOP_SAMPLE           '測定を中止しました。・・・ 測定キャンセル時
        MSGID_FINISH_SAMPLE         '測定が完了しました。・・・測定正常終了時
        MSGID_FINISH_CAL_COEFS      '校正が完了しました。・・・校正係数計算正常終了時
        MSGID_FINISH_HUMI_COEFS     '標準液の校正完了・・・湿度標準物質での校正終了
        MSGID_ERROR_COMM            'データ送受信エラー・・・送受信異常
        MSGID_ERROR_HUMI_COEFS      '湿度標準の校正に失敗しました・・・湿度標準物質での校正終了
        MSGID_ERROR_NOTACCEPT       '校正係数が受け入れられませんでした。・・・校正係数受入れ拒否
    End Enum

End Module
