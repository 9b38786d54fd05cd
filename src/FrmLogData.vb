' Shows one measurement log held in the shared LogFileInfo and MeasureData: loading fills the text
' boxes and a grid from them, and the measure mode decides which condition fields are shown.
' Saving asks for a path, writes the edited person and memo back into LogFileInfo, writes the file
' with Save_LogData and marks the data saved. Closing while the data is unsaved asks the user to
' confirm, and a No answer keeps the form open. DataSaveFlag is the only form state, and it is
' reset on every load.
Option Strict On
Option Explicit On

Imports System.IO

Public Class FrmLogData

    ''' <summary>
    ''' False from load until a save completes. FormClosing reads it to decide whether to ask before
    ''' closing, so a cancelled save dialog leaves it False.
    ''' </summary>
    Private DataSaveFlag As Boolean

    Private Sub FrmLogData_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '------------------------------------------------------------------------
        ' 変数初期化
        '------------------------------------------------------------------------
        DataSaveFlag = False


        '---------------------------------------------------------------------------
        ' ログファイル情報表示
        '---------------------------------------------------------------------------
        ' 測定年月日時分秒
        With LogFileInfo

            ' The date format string comes from the resources, not from a constant, so changing
            ' the resource changes how the date is shown.
            TxtMeasureDateTime.Text = .LogFileData.MeasureDateTime.ToString(My.Resources.LOGFILE_DATETIME_FORMAT)

            ' シリアルNo
            TxtSerialNo.Text = .LogFileData.SerialNo.ToString(SERIAL_NO_FORMAT)

            ' 測定値
            If .LogFileData.AwDispDigit = 0 Then
                ' 測定値を表示
                TxtMeasureValue.Text = .LogFileData.CellAw.ToString(AW_FORMAT_2DIGIT)
            Else
                ' 測定値を表示
                TxtMeasureValue.Text = .LogFileData.CellAw.ToString(AW_FORMAT_3DIGIT)
            End If


            '----------------------------------------------------------
            'テスト者
            '----------------------------------------------------------
            TxtPerson.Text = .Person

            '----------------------------------------------------------
            ' コメント情報
            '----------------------------------------------------------

            ' 測定モード
            If .LogFileData.MeasureMode = 0 Then
                ' レスポンスタイム
                LblJudgeTimeTitle.Enabled = False
                ' MeasureMode 0 clears the judge-time, judge-range and log-interval fields and
                ' greys their labels. Only the response time is shown, with three decimals.
                LblJudgeTimeUnit.Enabled = False
                LblJudgeRangeTitle.Enabled = False
                LblLogIntervalTitle.Enabled = False
                LblLogIntervalUnit.Enabled = False
                TxtJudgeTime.Text = ""
                TxtJudgeRange.Text = ""
                TxtLogInterval.Text = ""
                LblResponseTimeTitle.Enabled = True
                LblResponseTimeUnit.Enabled = True
                TxtResponseTime.Text = .LogFileData.ResponseTimeAdjValue.ToString("0.000")

            Else
                ' スタンドバイ
                LblJudgeTimeTitle.Enabled = True
                ' Any mode other than 0 takes this branch: the judge time, the judge range (four
                ' decimals) and the log interval are shown, and the response-time field is
                ' cleared.
                LblJudgeTimeUnit.Enabled = True
                LblJudgeRangeTitle.Enabled = True
                LblLogIntervalTitle.Enabled = True
                LblLogIntervalUnit.Enabled = True
                TxtJudgeTime.Text = .LogFileData.JudgeTime.ToString()
                TxtJudgeRange.Text = .LogFileData.JudgeRange.ToString("0.0000")
                TxtLogInterval.Text = .LogFileData.LogInterval.ToString()
                LblResponseTimeTitle.Enabled = False
                LblResponseTimeUnit.Enabled = False
                TxtResponseTime.Text = ""
            End If


            ' テストメモ
            TxtComment.Lines = If(.Comment, {})
        End With

        ' 測定値データテーブルの中身を DataGridView にセットする
        Dim ds As DataSet
        ' The grid binds to the first table of the returned DataSet, so that DataSet must hold at
        ' least one table.
        ds = Get_MeasureData()
        ' The colCellAw column gets the same digit choice as TxtMeasureValue: AwDispDigit 0 uses
        ' the 2-digit format, and any other value uses the 3-digit format.
        With DgvMeasureData
            .DataSource = ds
            .DataMember = ds.Tables(0).TableName

            ' 測定値の小数点表示桁数を変更
            If LogFileInfo.LogFileData.AwDispDigit = 0 Then
                ' 測定値を表示
                .Columns("colCellAw").DefaultCellStyle.Format = AW_FORMAT_2DIGIT
            Else
                ' 測定値を表示
                .Columns("colCellAw").DefaultCellStyle.Format = AW_FORMAT_3DIGIT
            End If

        End With


    End Sub

    Private Sub FrmLogData_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub FrmLogData_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        '-------------------------------------------------------------------------
        ' 処理概要：データは未保存です、終了しますか？
        '
        '　　引数：(I-1) sender  - イベントプロシージャ
        '　　　　：(I-2) e       - フォームクロージングイベント

        ' データ未保存の場合
        If (DataSaveFlag = False) Then
            ' Only a No answer cancels the close. Any other answer lets the form close without
            ' saving.
            If DispMessage_Query_DataNotSave() = vbNo Then
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles btnFileSave.Click
        '-------------------------------------------------------------------------
        ' 処理概要：ログファイル保存処理
        '---------------------------------------------------------------------------
        With dlgFileSave
            ' A file name of "*" plus the extension shows the pattern in the name box.
            ' CheckFileExists is off so that a new name is accepted, and OverwritePrompt asks
            ' before an existing file is replaced.
            .InitialDirectory = DATA_SAVE_FOLDER
            .DefaultExt = DATA_FILE_EXT
            .FileName = "*" & DATA_FILE_EXT
            .Filter = My.Resources.CSV_FILE_FILTER
            .CheckFileExists = False
            .OverwritePrompt = True

            Dim rtn As DialogResult
            rtn = .ShowDialog()

            ' Only Cancel returns. Any other dialog result goes on to save with the chosen name.
            If (rtn = DialogResult.Cancel) Then
                Return
            End If

        End With

        ' ログファイル情報をセットする
        Dim FileSavePath As String
        ' The full path is used for writing, but LogFileInfo.FileName keeps only the name part.
        FileSavePath = dlgFileSave.FileName


        ' ファイル名を保存
        LogFileInfo.FileName = Path.GetFileName(FileSavePath)

        ' テスト者情報を保存 
        LogFileInfo.Person = TxtPerson.Text

        ' Memo 情報を保存
        ReDim LogFileInfo.Comment(TxtComment.Lines.Length)
        ' The memo is stored line by line, in the same form the load step puts back into
        ' TxtComment.Lines.
        LogFileInfo.Comment = TxtComment.Lines

        ' ログファイルを保存
        Save_LogData(FileSavePath, LogFileInfo, MeasureData)

        ' ログファイル出力終了メッセージ
        Call DispMessage_Finish_LogData_FileSave()


        ' データ保存済
        DataSaveFlag = True


    End Sub


    ''' <summary>
    ''' Close raises FormClosing, so the unsaved-data prompt also applies to this button.
    ''' </summary>
    Private Sub BtnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        '-------------------------------------------------------------------------
        ' 処理概要：戻る
        '---------------------------------------------------------------------------
        Me.Close()
    End Sub


End Class
