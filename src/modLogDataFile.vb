' Writes a measurement log to a UTF-8 comma-separated text file, and reads one back into the
' shared LogFileInfo and MeasureData variables. Save_LogData writes a fixed marker line first.
' Then it writes one keyed line per setting or result (title, comma, values), and, when more than
' one sample was logged, a count line and one row per sample. Get_LogData stops at a file without
' that marker; otherwise it dispatches each line on its first field, so most key lines may come in
' any order. The date, interval and count lines must still come before the sample rows they
' govern. Numbers use FileCulture in both directions, while dates are parsed with the ja-JP
' culture.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO
Imports System.Globalization

Module modLogDataFile
    ''' <summary>
    ''' Numbers in log, cell and maker files are written and read with "." as the decimal mark in
    ''' every culture, so a comma is only ever a field separator.
    ''' </summary>
    Friend ReadOnly FileCulture As CultureInfo = CultureInfo.InvariantCulture

    'ログファイル保存
    Public Sub Save_LogData(ByVal FileName As String, ByRef LogFileInfo As modUserType.LogFileInfo_t, ByRef LogData As modUserType.MeasureData_t())
        Dim i As Integer
        Dim SW As StreamWriter
        Dim SaveFileName As String

        ' Only the name part, without the folder, is stored on the file-name line, and Get_LogData
        ' ignores that line when reading.
        SaveFileName = System.IO.Path.GetFileName(FileName)

        'ログファイルを保存
        SW = My.Computer.FileSystem.OpenTextFileWriter(FileName, False, System.Text.Encoding.GetEncoding("utf-8"))

        ' Get_LogData compares the first field of the first line with this exact text and returns
        ' -1 without reading further if it differs, so this must stay the first line written.
        SW.WriteLine("VELVADOR-TORRAREL")

        SW.WriteLine(My.Resources.TITLE_SAVE_FILE_NAME & "," & SaveFileName)

        SW.WriteLine(My.Resources.TITLE_PERSON & "," & LogFileInfo.Person)

        ' Comment elements follow the title as separate fields, and the reader rebuilds the array
        ' from field 1 onward. For example, {"a","b"} is written as title,a,b and read back as two
        ' elements. An empty array writes the bare title and reads back as an empty array.
        SW.Write(My.Resources.TITLE_COMMENT)
        For i = 1 To LogFileInfo.Comment.Length
            SW.Write("," & LogFileInfo.Comment(i - 1))
        Next i
        SW.Write(vbCrLf)

        ' The time is written with the resource format but parsed back with the ja-JP culture, so
        ' the two must stay compatible; on reading, this time also seeds the timestamps of the
        ' sample rows.
        SW.WriteLine(My.Resources.TITLE_MEASURE_DATETIME & "," & LogFileInfo.LogFileData.MeasureDateTime.ToString(My.Resources.LOGFILE_DATETIME_FORMAT))

        SW.WriteLine(My.Resources.TITLE_SERIAL_NO & "," & LogFileInfo.LogFileData.SerialNo.ToString(SERIAL_NO_FORMAT))

        'ステャビリティー校正係数
        SW.WriteLine(My.Resources.TITLE_CELL_STABILITY_COEFS & "," & LogFileInfo.LogFileData.Stability_LineType.ToString() & _
                     "," & LogFileInfo.LogFileData.Stability_Coefs(0).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(0).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(0).b.ToString("0.00000", FileCulture) & _
                     "," & LogFileInfo.LogFileData.Stability_Coefs(1).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(1).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(1).b.ToString("0.00000", FileCulture) & _
                     "," & LogFileInfo.LogFileData.Stability_Coefs(2).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(2).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Stability_Coefs(2).b.ToString("0.00000", FileCulture))

        'クイック校正係数
        SW.WriteLine(My.Resources.TITLE_CELL_QUICK_COEFS & "," & LogFileInfo.LogFileData.Quick_LineType.ToString() & _
                     "," & LogFileInfo.LogFileData.Quick_Coefs(0).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(0).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(0).b.ToString("0.00000", FileCulture) & _
                     "," & LogFileInfo.LogFileData.Quick_Coefs(1).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(1).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(1).b.ToString("0.00000", FileCulture) & _
                     "," & LogFileInfo.LogFileData.Quick_Coefs(2).Aw.ToString("0.000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(2).a.ToString("0.00000", FileCulture) & "," & LogFileInfo.LogFileData.Quick_Coefs(2).b.ToString("0.00000", FileCulture))

        '水分活性測定値
        If (LogFileInfo.LogFileData.AwDispDigit = 0) Then
            ' AwDispDigit 0 selects the two-digit Aw format and any other value the three-digit
            ' one; the reader parses either with Single.Parse.
            SW.WriteLine(My.Resources.TITLE_MEASURE_VALUE & "," & LogFileInfo.LogFileData.CellAw.ToString(AW_FORMAT_2DIGIT, FileCulture))
        Else
            SW.WriteLine(My.Resources.TITLE_MEASURE_VALUE & "," & LogFileInfo.LogFileData.CellAw.ToString(AW_FORMAT_3DIGIT, FileCulture))
        End If

        '測定モード
        SW.WriteLine(My.Resources.TITLE_MEASURE_MODE & "," & LogFileInfo.LogFileData.MeasureMode.ToString())

        '安定時間
        SW.WriteLine(My.Resources.TITLE_JUDGE_TIME & "," & LogFileInfo.LogFileData.JudgeTime.ToString())

        '許容値aw
        SW.WriteLine(My.Resources.TITLE_JUDGE_RANGE & "," & LogFileInfo.LogFileData.JudgeRange.ToString("0.0000", FileCulture))

        'データー記録間隔
        SW.WriteLine(My.Resources.TITLE_LOG_INTERVAL & "," & LogFileInfo.LogFileData.LogInterval.ToString())

        'セル内温度
        SW.WriteLine(My.Resources.TITLE_CELL_TEMP_VALUE & "," & LogFileInfo.LogFileData.CellTemp.ToString("0.0", FileCulture))

        'セル内テ゛ータ－測定内温度最小値
        SW.WriteLine(My.Resources.TITLE_CELL_TEMP_MIN & "," & LogFileInfo.LogFileData.CellTemp_Min.ToString("0.0", FileCulture))

        'セル内テ゛ータ－測定内温度最大値
        SW.WriteLine(My.Resources.TITLE_CELL_TEMP_MAX & "," & LogFileInfo.LogFileData.CellTemp_Max.ToString("0.0", FileCulture))

        '温度測定値
        SW.WriteLine(My.Resources.TITLE_TEMP_VALUE & "," & LogFileInfo.LogFileData.Temp.ToString("0.0", FileCulture))

        '湿度測定値
        SW.WriteLine(My.Resources.TITLE_HUMI_VALUE & "," & LogFileInfo.LogFileData.Humi.ToString("0.0", FileCulture))

        '校正係数警報
        SW.WriteLine(My.Resources.TITLE_CELL_COEFS_ALARM & "," & LogFileInfo.LogFileData.CellCoefs_Alarm.ToString())

        '温度エラー
        SW.WriteLine(My.Resources.TITLE_CELL_TEMP_ERROR & "," & LogFileInfo.LogFileData.CellTemp_Error.ToString())

        'AW表示桁数
        SW.WriteLine(My.Resources.TITLE_AW_DISP_DIGIT & "," & LogFileInfo.LogFileData.AwDispDigit.ToString())

        '応答時間補正値
        SW.WriteLine(My.Resources.TITLE_RESPONSE_TIME_ADJ_VALUE & "," & LogFileInfo.LogFileData.ResponseTimeAdjValue.ToString("0.000", FileCulture))

        ' Sample rows are written only when more than one sample exists. With a single reading,
        ' the measured value line is the whole result, and the reader takes that line as
        ' LogDataCount = 1 unless a count line later replaces it.
        If LogFileInfo.LogFileData.LogDataCount > 1 Then
            'データー数
            SW.WriteLine(My.Resources.TITLE_LOG_DATA_COUNT & "," & LogFileInfo.LogFileData.LogDataCount.ToString())

            'タイトル
            SW.WriteLine(My.Resources.TITLE_MEASURE_LOG)

            '項目
            SW.WriteLine(My.Resources.CSV_MEASURE_ITEM_TITLE)

            '測定データー
            For i = 1 To LogFileInfo.LogFileData.LogDataCount
                ' Each row has five fields (index, Aw, cell temperature, temperature, humidity),
                ' which is the shape Get_LogData requires. No time is stored, because the reader
                ' rebuilds it from the start time and interval. LogData must hold at least
                ' LogDataCount elements, with index i-1 for row i.
                SW.WriteLine("{0},{1},{2},{3},{4}",
                      New Object() {i.ToString(),
                      LogData(i - 1).CellAw.ToString("0.000", FileCulture),
                      LogData(i - 1).CellTemp.ToString("0.0", FileCulture),
                      LogData(i - 1).Temp.ToString("0.0", FileCulture),
                      LogData(i - 1).Humi.ToString("0.0", FileCulture)})
            Next
        End If

        ' There is no Try here, so an exception from opening or writing the file reaches the
        ' caller.
        SW.Flush()
        SW.Close()

    End Sub

    'ログファイルデータ読込み
    Public Function Get_LogData(ByVal FileName As String) As Integer
        Dim DataCell() As String
        Dim Raw() As String
        Dim i, j, k As Integer
        ' Holds the timestamp for the next sample row; it starts at the measure date-time and
        ' moves forward one interval per row.
        Dim TimeWork As DateTime
        Dim LogInterval As Integer
        ' Dates are always parsed with this culture, whatever the current culture is.
        Dim mycul As New CultureInfo("ja-JP")

        Try
            ' k stays -1 until the count line sets it to 0; after that it indexes MeasureData as
            ' rows arrive.
            k = -1
            LogInterval = 0

            Raw = System.IO.File.ReadAllLines(FileName, Encoding.GetEncoding("utf-8"))
            ' Double quotes are removed before splitting, so a quoted field reads the same as a
            ' bare one; the split ignores quoting, so a comma inside a field still separates
            ' fields.
            Raw(0) = Raw(0).Replace("""", "")
            DataCell = Raw(0).Split(","c)

            ' 先頭行が "VELVADOR-TORRAREL"であればVG-WAMデータ 以外ならば旧バージョンのログファイルなど互換なしファイルとする
            If DataCell(0) = "VELVADOR-TORRAREL" Then
                ' Every line after the marker is dispatched on its first field; an unrecognized
                ' key is ignored unless it looks like a sample row.
                For i = 1 To UBound(Raw)
                    Raw(i) = Raw(i).Replace("""", "")
                    DataCell = Raw(i).Split(","c)
                    Select Case DataCell(0)
                        Case TITLE_SAVE_FILE_NAME, TITLE_SAVE_FILE_NAME_EN
                            'ログファイル名
                        Case TITLE_PERSON, TITLE_PERSON_EN
                            '測定者
                            LogFileInfo.Person = DataCell(1)
                        Case TITLE_COMMENT, TITLE_COMMENT_EN
                            '備考
                            ReDim LogFileInfo.Comment(DataCell.Length - 2)
                            ' The array was sized one less than the field count, so field j lands
                            ' at index j-1.
                            For j = 1 To DataCell.Length - 1
                                LogFileInfo.Comment(j - 1) = DataCell(j)
                            Next j
                        Case TITLE_MEASURE_MODE, TITLE_MEASURE_MODE_EN
                            '測定モード
                            LogFileInfo.LogFileData.MeasureMode = CInt(DataCell(1))
                        Case TITLE_JUDGE_TIME, TITLE_JUDGE_TIME_EN
                            '安定時間
                            LogFileInfo.LogFileData.JudgeTime = CInt(DataCell(1))
                        Case TITLE_JUDGE_RANGE, TITLE_JUDGE_RANGE_EN
                            '許容aw
                            LogFileInfo.LogFileData.JudgeRange = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_MEASURE_DATETIME, TITLE_MEASURE_DATETIME_EN
                            '測定日時
                            LogFileInfo.LogFileData.MeasureDateTime = Date.Parse(DataCell(1), mycul, System.Globalization.DateTimeStyles.AssumeLocal)
                            ' TimeWork restarts at the measure time here, so this line must come
                            ' before the sample rows for their timestamps to be right.
                            TimeWork = CDate(LogFileInfo.LogFileData.MeasureDateTime)
                        Case TITLE_SERIAL_NO, TITLE_SERIAL_NO_EN
                            'Serial No.
                            LogFileInfo.LogFileData.SerialNo = CLng(DataCell(1))
                        Case TITLE_CELL_QUICK_COEFS, TITLE_CELL_QUICK_COEFS_EN
                            ' クイック校正係数 
                            ReDim LogFileInfo.LogFileData.Quick_Coefs(2)
                            LogFileInfo.LogFileData.Quick_LineType = CInt(DataCell(1))
                            LogFileInfo.LogFileData.Quick_Coefs(0).Aw = Single.Parse(DataCell(2), FileCulture)
                            LogFileInfo.LogFileData.Quick_Coefs(0).a = Single.Parse(DataCell(3), FileCulture)
                            LogFileInfo.LogFileData.Quick_Coefs(0).b = Single.Parse(DataCell(4), FileCulture)
                            LogFileInfo.LogFileData.Quick_Coefs(1).Aw = Single.Parse(DataCell(5), FileCulture)
                            LogFileInfo.LogFileData.Quick_Coefs(1).a = Single.Parse(DataCell(6), FileCulture)
                            LogFileInfo.LogFileData.Quick_Coefs(1).b = Single.Parse(DataCell(7), FileCulture)
                        Case TITLE_CELL_STABILITY_COEFS, TITLE_CELL_STABILITY_COEFS_EN
                            ' ステャビリティー校正係数 
                            ReDim LogFileInfo.LogFileData.Stability_Coefs(2)
                            LogFileInfo.LogFileData.Stability_LineType = CInt(DataCell(1))
                            LogFileInfo.LogFileData.Stability_Coefs(0).Aw = Single.Parse(DataCell(2), FileCulture)
                            LogFileInfo.LogFileData.Stability_Coefs(0).a = Single.Parse(DataCell(3), FileCulture)
                            LogFileInfo.LogFileData.Stability_Coefs(0).b = Single.Parse(DataCell(4), FileCulture)
                            LogFileInfo.LogFileData.Stability_Coefs(1).Aw = Single.Parse(DataCell(5), FileCulture)
                            LogFileInfo.LogFileData.Stability_Coefs(1).a = Single.Parse(DataCell(6), FileCulture)
                            LogFileInfo.LogFileData.Stability_Coefs(1).b = Single.Parse(DataCell(7), FileCulture)
                        Case TITLE_MEASURE_VALUE, TITLE_MEASURE_VALUE_EN
                            '水分活性値
                            LogFileInfo.LogFileData.CellAw = Single.Parse(DataCell(1), FileCulture)
                            ' A single result implies one sample. The writer places the count line
                            ' after this one, so in a multi-sample file the real count replaces
                            ' this 1.
                            LogFileInfo.LogFileData.LogDataCount = 1
                        Case TITLE_CELL_TEMP_VALUE, TITLE_CELL_TEMP_VALUE_EN
                            'セル内温度
                            LogFileInfo.LogFileData.CellTemp = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_CELL_TEMP_MIN, TITLE_CELL_TEMP_MIN_EN
                            'セル内テ゛ータ－測定内温度最小値
                            LogFileInfo.LogFileData.CellTemp_Min = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_CELL_TEMP_MAX, TITLE_CELL_TEMP_MAX_EN
                            'セル内テ゛ータ－測定内温度最大値
                            LogFileInfo.LogFileData.CellTemp_Max = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_TEMP_VALUE, TITLE_TEMP_VALUE_EN
                            '温度測定値
                            LogFileInfo.LogFileData.Temp = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_HUMI_VALUE, TITLE_HUMI_VALUE_EN
                            '湿度測定値
                            LogFileInfo.LogFileData.Humi = Single.Parse(DataCell(1), FileCulture)
                        Case TITLE_CELL_COEFS_ALARM, TITLE_CELL_COEFS_ALARM_EN
                            '校正係数警報
                            LogFileInfo.LogFileData.CellCoefs_Alarm = CInt(DataCell(1))
                        Case TITLE_CELL_TEMP_ERROR, TITLE_CELL_TEMP_ERROR_EN
                            '温度エラー
                            LogFileInfo.LogFileData.CellTemp_Error = CInt(DataCell(1))
                        Case TITLE_AW_DISP_DIGIT, TITLE_AW_DISP_DIGIT_EN
                            '水分活性表示小数桁
                            LogFileInfo.LogFileData.AwDispDigit = CInt(DataCell(1))
                        Case TITLE_LOG_DATA_COUNT, TITLE_LOG_DATA_COUNT_EN
                            'データー数
                            LogFileInfo.LogFileData.LogDataCount = CInt(CLng(DataCell(1)))
                            'データーカウントクリア
                            k = 0

                            ' MeasureData is reallocated to exactly the stated count, which
                            ' discards earlier content. A row beyond that count raises an
                            ' exception, which the Catch below turns into 1.
                            ReDim MeasureData(LogFileInfo.LogFileData.LogDataCount - 1)

                        Case TITLE_LOG_INTERVAL, TITLE_LOG_INTERVAL_EN
                            '記録間隔
                            LogFileInfo.LogFileData.LogInterval = CInt(DataCell(1))
                            ' A local copy is kept for AddSeconds. The writer puts the interval
                            ' before the count and rows, so it is set before any row is read.
                            LogInterval = CInt(DataCell(1))

                        Case TITLE_RESPONSE_TIME_ADJ_VALUE, TITLE_RESPONSE_TIME_ADJ_VALUE_EN
                            '応答時間補正値
                            LogFileInfo.LogFileData.ResponseTimeAdjValue = Single.Parse(DataCell(1), FileCulture)

                        Case Else
                            '測定データー
                            If DataCell.Length = 5 AndAlso LogFileInfo.LogFileData.LogDataCount > 1 Then
                                'データがある場合
                                If IsNumeric(DataCell(0)) Then
                                    ' A row is taken only when it has exactly five fields, a count
                                    ' above one is known, and the first field is numeric, which
                                    ' skips heading lines. For example, a start of 10:00:00 with
                                    ' interval 30 gives rows at 10:00:00, 10:00:30 and 10:01:00.
                                    MeasureData(k).MeasureDateTime = TimeWork
                                    MeasureData(k).CellAw = Single.Parse(DataCell(1), FileCulture)
                                    MeasureData(k).CellTemp = Single.Parse(DataCell(2), FileCulture)
                                    MeasureData(k).Temp = Single.Parse(DataCell(3), FileCulture)
                                    MeasureData(k).Humi = Single.Parse(DataCell(4), FileCulture)
                                    k = k + 1
                                    TimeWork = TimeWork.AddSeconds(LogInterval)
                                End If
                            End If
                    End Select
                Next
            Else            ' "VELVADOR-TORRAREL'と先頭行に記述されていない場合

                '-----  互換維持できない旧ログファイル (他測定器と互換性のないログファイル）
                'ログファイル情報
                LogFileInfo.Person = ""
                ' An unmarked file gets an empty person and a two-element comment array whose
                ' first element is empty; all other fields keep whatever they held before.
                ReDim LogFileInfo.Comment(1)
                LogFileInfo.Comment(0) = ""
                ' -1 marks an unrecognized format; a successful read returns 0, the Integer
                ' default, because nothing assigns the result on that path.
                Get_LogData = -1      ' 互換なしその 2 -1を返す

            End If
        Catch ex As Exception
            ' Any failure returns 1, such as a missing file, a field that will not parse, or a row
            ' past the array; fields set before the failure stay set.
            Get_LogData = 1
        End Try

    End Function
End Module
