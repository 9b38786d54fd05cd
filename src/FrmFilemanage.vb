' Lists the log files found in the data folder, shows the measurement record of the chosen file,
' deletes files, and previews or prints the record. Disp_DataFileList fills FileList and the list
' box in matching order. A selection runs Get_LogData, which loads the shared LogFileInfo that
' both the labels and the printed page read. The delete and print buttons are enabled only while a
' file is selected, so printing always follows a load. The preview's first toolbar button is
' swapped for one that opens a printer dialog, and both paths render through PrtFileDoc_PrintPage.
Option Explicit On
Option Infer Off

Imports System.IO

Public Class FrmFilemanage
  ''' <summary>
  ''' Full paths from the last folder scan; entry i matches list box item i, which is how a selected
  ''' index becomes a path.
  ''' </summary>
  Dim FileList() As String               'ログファイルパスリスト
  Dim FileSelectFlag As Boolean          'データ表示中フラグ
  Dim DataEditFlag As Boolean            'データ編集中フラグ

  '***************************************************************************************
  ' 機能      : フォームロード時の処理
  ' 返り値    : なし
  ' 機能説明  : フォームロード時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub FrmFilemanage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Cleared on load; nothing in this form reads it afterwards.
    DataEditFlag = False  '編集フラグクリア

    '***** ログファイル一覧の表示 *****
    Call Disp_DataFileList()

  End Sub

  '***************************************************************************************
  ' 機能      : ログファイル選択変更時の処理
  ' 返り値    : なし
  ' 機能説明  : ログファイル選択変更時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub LstDataFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDataFile.SelectedIndexChanged
    Dim i As Integer
    Dim DataFilePath As String   'データファイルパス
    ' Any nonzero result counts as a failure further down, not only the -1 and 1 handled by the
    ' Select Case.
    Dim LoadResult As Integer    'ログファイルロード結果（０：正常、－１：ログファイルではない、１：異常）

    ' Returns at once when the selection is cleared, including when this handler clears it itself
    ' after a failed load.
    If lstDataFile.SelectedIndex = -1 Then Exit Sub

    '***** アワー表示桁数を1桁に変更 *****
    LogFileInfo.LogFileData.AwDispDigit = 1

    ' Assumes the list box and FileList came from the same Disp_DataFileList call, so the index
    ' points at the same file.
    DataFilePath = FileList(lstDataFile.SelectedIndex)

    '***** ログファイル情報の読み込みと表示エラーのチェック *****
    LoadResult = Get_LogData(DataFilePath)
    ' Only -1 and 1 get a message; any other nonzero value clears the screen silently.
    Select Case LoadResult
      Case -1        'ログファイルではない場合
        DispMessage_Error_NotTargetFile()
      Case 1         '読み込み時エラーの場合
        DispMessage_Error_LogFile()
    End Select

    '***** エラー時の画面初期化 *****
    If LoadResult Then
      ' Any nonzero LoadResult becomes True here, so every failed load blanks all fields.
      LblMeasureMode.Text = ""
      LblMeasureDateTime.Text = ""
      LblSerialNo.Text = ""
      LblMeasureValue.Text = ""
      LblPerson.Text = ""
      LblJudgeTime.Text = ""
      LblJudgeRange.Text = ""
      LblLogInterval.Text = ""
      LblResponseTimeAdjValue.Text = ""
      LblComment.Text = ""
      ' Clearing the selection re-enters this handler, which returns at the -1 check; the index
      ' then stays -1, so the buttons below are disabled.
      lstDataFile.SelectedIndex = -1
    Else

      FileSelectFlag = True  'ファイル読込中

      With LogFileInfo

        '***** ログファイル名の更新 *****
        .FileName = Path.GetFileName(DataFilePath)

        '***** 測定モード *****
        If .LogFileData.MeasureMode = 0 Then
          'クイックモードの場合
          LblMeasureMode.Text = My.Resources.MSG_MODE_QUICK
          ' MeasureMode 0 has no judge settings, so those fields show dashes and only the response
          ' time adjustment is shown, to three decimals.
          LblJudgeTime.Text = "-----"
          LblJudgeRange.Text = "-----"
          LblLogInterval.Text = "-----"
          LblResponseTimeAdjValue.Text = .LogFileData.ResponseTimeAdjValue.ToString("0.000")
        Else
          'クイックモードでない場合
          LblMeasureMode.Text = My.Resources.MSG_MODE_STABILITY
          ' Every nonzero MeasureMode is shown as stability mode, with the judge range to four
          ' decimals.
          LblJudgeTime.Text = .LogFileData.JudgeTime.ToString
          LblJudgeRange.Text = .LogFileData.JudgeRange.ToString("0.0000")
          LblLogInterval.Text = .LogFileData.LogInterval.ToString
          LblResponseTimeAdjValue.Text = "-----"
        End If

        '***** 測定日時 *****
        LblMeasureDateTime.Text = .LogFileData.MeasureDateTime.ToString(My.Resources.LOGFILE_DATETIME_FORMAT)
        '***** シリアル番号 *****
        LblSerialNo.Text = .LogFileData.SerialNo.ToString(SERIAL_NO_FORMAT)
        '***** 測定値 *****
        If LogFileInfo.LogFileData.AwDispDigit = 0 Then
          ' AwDispDigit is set to 1 before loading, so unless Get_LogData changes it the
          ' three-digit format is used.
          LblMeasureValue.Text = .LogFileData.CellAw.ToString(AW_FORMAT_2DIGIT)
        Else
          LblMeasureValue.Text = .LogFileData.CellAw.ToString(AW_FORMAT_3DIGIT)
        End If

        '***** 測定者 *****
        LblPerson.Text = .Person
        '***** コメント *****
        LblComment.Text = ""
        ' Each comment entry is followed by a line break; an empty Comment array leaves the label
        ' blank.
        For i = 0 To .Comment.Length - 1
          LblComment.Text &= .Comment(i) & vbNewLine
        Next

      End With
      FileSelectFlag = False
    End If

    '***** ファイル削除ボタンの状態更新 *****
    If lstDataFile.SelectedIndex >= 0 Then
      ' Both buttons follow the selection. After a successful load the index is 0 or more and they
      ' are enabled; after a failed load it is -1 and they are disabled.
      btnFileDelete.Enabled = True
      btnPrint.Enabled = True
    Else
      btnFileDelete.Enabled = False
      btnPrint.Enabled = False
    End If

  End Sub

  '***************************************************************************************
  ' 機能      : ファイル削除ボタンクリック時の処理
  ' 返り値    : なし
  ' 機能説明  : ファイル削除ボタンクリック時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub BtnFileDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileDelete.Click
    Dim errException As System.Exception
    Dim DeleteFilePath As String   '削除ファイルパス

    '***** ファイル削除確認メッセージの表示 *****
    '***** はい以外選択ならば処理を中止 *****
    If DispMessage_Query_DataFileDelete() <> MsgBoxResult.Yes Then Exit Sub

    ' The button is enabled only while an item is selected, so the index here is 0 or more.
    DeleteFilePath = FileList(lstDataFile.SelectedIndex)
    ' If Delete throws, nothing below it runs, so the labels and list stay as they were and only
    ' the exception message is shown.
    Try
      '***** ログファイルの削除 *****
      File.Delete(DeleteFilePath)

      '***** ファイル情報の初期化 *****
      LblMeasureMode.Text = ""
      ' The shown record belonged to the deleted file, so every field is blanked before the list
      ' is rebuilt.
      LblMeasureDateTime.Text = ""
      LblSerialNo.Text = ""
      LblMeasureValue.Text = ""
      LblPerson.Text = ""
      LblJudgeTime.Text = ""
      LblJudgeRange.Text = ""
      LblLogInterval.Text = ""
      LblResponseTimeAdjValue.Text = ""
      LblComment.Text = ""

      '***** ログファイルリストの再表示 *****
      Call Disp_DataFileList()

    Catch errException
      '***** ファイルアクセスエラー時の処理 *****
      MsgBox(errException.Message)
    End Try
  End Sub

  '***************************************************************************************
  ' 機能      : 戻るボタンクリック時の処理
  ' 返り値    : なし
  ' 機能説明  : 戻るボタンクリック時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub BtnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
    ' Closing the form is the only action; nothing is saved.
    Me.Close()

  End Sub

  '***************************************************************************************
  ' 機能      : ログファイルリストの再表示
  ' 返り値    : なし
  ' 機能説明  : ログファイルリストの再表示
  ' 備考      : 
  '***************************************************************************************
  Private Sub Disp_DataFileList()
    Dim FileName() As String   'ログファイル名
    Dim i As Integer

    ' The folder is rescanned on every call, so a deleted file drops out of both FileList and the
    ' list box.
    FileList = Directory.GetFiles(DATA_SAVE_FOLDER, "*" & DATA_FILE_EXT)
    ' With no matching files UBound gives -1, ReDim makes an empty array, and the loop below runs
    ' zero times.
    ReDim FileName(UBound(FileList))
    For i = 0 To UBound(FileList)
      FileName(i) = Path.GetFileName(FileList(i))
    Next
    ' Items are replaced in the same order as FileList, keeping each index pointing at the same
    ' file.
    lstDataFile.Items.Clear()
    lstDataFile.Items.AddRange(FileName)

    '***** ボタンの使用不可設定 *****
    btnFileDelete.Enabled = False
    ' Disabling both buttons fires their EnabledChanged handlers, which also gray the matching
    ' title labels, since the rebuilt list has no selection.
    btnPrint.Enabled = False

  End Sub

  '***************************************************************************************
  ' 機能      : ファイル削除ボタンの有効設定変更時の処理
  ' 返り値    : なし
  ' 機能説明  : ファイル削除ボタンの有効設定変更時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub BtnFileDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileDelete.EnabledChanged

    '***** ラベルの文字色をボタンの状態に合わせる *****
    lblFileDeleteTitle.Enabled = btnFileDelete.Enabled
  End Sub

  '***************************************************************************************
  ' 機能      : 印刷ボタンの有効設定変更時の処理
  ' 返り値    : なし
  ' 機能説明  : 印刷ボタンの有効設定変更時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub BtnPrint_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.EnabledChanged
    '***** ラベルの文字色をボタンの状態に合わせる *****
    lblPrintTitle.Enabled = btnPrint.Enabled
  End Sub

  '***************************************************************************************
  ' 機能      : 印刷ボタンクリック時の処理
  ' 返り値    : なし
  ' 機能説明  : 印刷ボタンクリック時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
    '***** 縦印刷に設定 *****
    prtFileDoc.DefaultPageSettings.Landscape = False

    '***** 印刷プレビューの設定 *****
    prtPreView.Document = prtFileDoc

    '***** 印刷プレビューの表示 *****
    prtPreView.ShowDialog()
  End Sub

  '***************************************************************************************
  ' 機能      : 印刷処理
  ' 返り値    : なし
  ' 機能説明  : 印刷処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub PrtFileDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtFileDoc.PrintPage
    Dim i As Integer
    Dim x As Integer
    Dim y As Integer
    ' Created for each page and disposed at the end of this handler.
    Dim prtFont As New Font("ＭＳ ゴシック", 16)     'プリンタフォント
    Dim lw As Single
    Dim prt_str As String
    Dim tmp_str As String
    Dim str_cnt As Integer

    x = e.MarginBounds.X
    y = e.MarginBounds.Y

    ' Wrap width for comments is the width of the comment title plus 23 full-width digits; comment
    ' text wraps before it would pass this width.
    lw = e.Graphics.MeasureString(My.Resources.PRINT_TITLE_COMMENT & "１２３４５６７８９０１２３４５６７８９０１２３", prtFont).Width

    '***** 測定者 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_PERSON & LogFileInfo.Person
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** コメント *****
    If LogFileInfo.Comment.Length = 0 Then
      ' An empty Comment array still prints the comment title on its own line.
      y = y + prtFont.GetHeight(e.Graphics)
      prt_str = My.Resources.PRINT_TITLE_COMMENT
      e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)
    Else
      For i = 0 To LogFileInfo.Comment.Length - 1
        y = y + prtFont.GetHeight(e.Graphics)
        If i = 0 Then
          prt_str = My.Resources.PRINT_TITLE_COMMENT
        Else
          ' Later entries use a blank prefix so they start indented under the first line instead
          ' of repeating the title.
          prt_str = "　　　　　　　"
        End If

        'コメントを一定幅で改行する
        tmp_str = ""
        str_cnt = 0
        Dim StrTmp As String
        StrTmp = LogFileInfo.Comment(i)
        ' CRLF and CR are both turned into LF so a single test below can find a line break.
        StrTmp = StrTmp.Replace(vbCrLf, vbLf)
        StrTmp = StrTmp.Replace(vbCr, vbLf)
        While (True)
          ' Printing stops at the end of the entry or at its first line break; text after that
          ' break is not printed.
          If (str_cnt >= StrTmp.Length) OrElse (StrTmp.Chars(str_cnt) = vbLf) Then
            e.Graphics.DrawString(prt_str & tmp_str, prtFont, Brushes.Black, x, y)
            Exit While
          End If

          tmp_str += StrTmp.Chars(str_cnt)
          str_cnt += 1
          ' Characters are added one at a time. When prefix plus text becomes wider than lw, the
          ' last character is taken back and printed on the next line. For example, if "ABC" fits
          ' and "ABCD" does not, "ABC" is drawn, and D starts the next line after the blank
          ' prefix.
          If e.Graphics.MeasureString(prt_str & tmp_str, prtFont).Width > lw Then
            str_cnt -= 1  'さっき追加した文字を取り消し
            tmp_str = tmp_str.Substring(0, tmp_str.Length - 1)

            e.Graphics.DrawString(prt_str & tmp_str, prtFont, Brushes.Black, x, y)
            tmp_str = ""
            ' Continuation lines use the blank prefix so wrapped text stays indented under the
            ' comment title.
            prt_str = "　　　　　　　"
            y = y + prtFont.GetHeight(e.Graphics)
          End If
        End While
      Next
    End If

    '***** 測定日時 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_MEASURE_DATETIME & LogFileInfo.LogFileData.MeasureDateTime.ToString(My.Resources.LOGFILE_DATETIME_FORMAT)
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** シリアル番号 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_SERIAL_NO & LogFileInfo.LogFileData.SerialNo.ToString(SERIAL_NO_FORMAT)
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** 測定モード *****
    y = y + prtFont.GetHeight(e.Graphics)
    ' The printed mode name is looked up with MeasureMode as the index.
    prt_str = My.Resources.PRINT_TITLE_MEASURE_MODE & PRINT_MEASURE_MODE(LogFileInfo.LogFileData.MeasureMode)
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    ' Only MeasureMode 1 prints judge time, range and interval, while the screen shows these for
    ' any nonzero mode.
    If LogFileInfo.LogFileData.MeasureMode = 1 Then
      '***** 判定時間 *****
      y = y + prtFont.GetHeight(e.Graphics)
      prt_str = My.Resources.PRINT_TITLE_JUDGE_TIME & LogFileInfo.LogFileData.JudgeTime.ToString & My.Resources.TIME_UNIT_MINUTE
      e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

      '***** 判定範囲 *****
      y = y + prtFont.GetHeight(e.Graphics)
      prt_str = My.Resources.PRINT_TITLE_JUDGE_RANGE & LogFileInfo.LogFileData.JudgeRange.ToString("0.0000")
      e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

      '***** ログインターバル *****
      y = y + prtFont.GetHeight(e.Graphics)
      prt_str = My.Resources.PRINT_TITLE_LOG_INTERVAL & LogFileInfo.LogFileData.LogInterval.ToString & My.Resources.TIME_UNIT_SECOND
      e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)
    End If

    '***** 測定値 *****
    y = y + prtFont.GetHeight(e.Graphics)
    If LogFileInfo.LogFileData.AwDispDigit = 0 Then
      ' Uses the same digit choice as the on-screen value, with "aw" appended.
      prt_str = My.Resources.PRINT_TITLE_MEASURE_VALUE & LogFileInfo.LogFileData.CellAw.ToString(AW_FORMAT_2DIGIT) & "aw"
    Else
      prt_str = My.Resources.PRINT_TITLE_MEASURE_VALUE & LogFileInfo.LogFileData.CellAw.ToString(AW_FORMAT_3DIGIT) & "aw"
    End If
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** セルの測定温度 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_CELL_TEMP & LogFileInfo.LogFileData.CellTemp.ToString("0.0") & My.Resources.TEMP_UNIT
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** 雰囲気温度 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_TEMP & LogFileInfo.LogFileData.Temp.ToString("0.0") & My.Resources.TEMP_UNIT
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** 雰囲気湿度 *****
    y = y + prtFont.GetHeight(e.Graphics)
    prt_str = My.Resources.PRINT_TITLE_HUMI & LogFileInfo.LogFileData.Humi.ToString("0.0") & "%RH"
    e.Graphics.DrawString(prt_str, prtFont, Brushes.Black, x, y)

    '***** 印刷ページ数の設定 *****
    e.HasMorePages = False
    prtFont.Dispose()
  End Sub

  '***************************************************************************************
  ' 機能      : 印刷プレビュー表示時の処理
  ' 返り値    : なし
  ' 機能説明  : 印刷プレビュー表示時の処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub PrtPreView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles prtPreView.Load
    ' The print preview's own first toolbar button prints straight to the current printer. It is
    ' swapped for a button with the same icon that opens printer selection first. Controls(1) is
    ' .NET's toolbar; Mono's dialog keeps a PrintPreviewControl there (its toolbar is a ToolBar), so
    ' there the dialog's own toolbar is left as it is.
    Dim toolStr As ToolStrip = TryCast(prtPreView.Controls(1), ToolStrip)
    ' When Controls(1) is not a ToolStrip, the dialog keeps its own toolbar and printing from it
    ' goes to the current printer.
    If toolStr Is Nothing Then Exit Sub
    ' 先頭の印刷ボタンを同じアイコンのボタンに置き換える
    Dim printerSelectImage As Image = toolStr.Items(0).Image
    Dim printerSelectButton As ToolStripButton = New ToolStripButton() _
      With {.DisplayStyle = ToolStripItemDisplayStyle.Image, _
      .Image = printerSelectImage, _
      .ImageTransparentColor = Color.Magenta, _
      .Name = "ToolStripButton1", _
      .Size = New System.Drawing.Size(23, 22), _
      .Text = My.Resources.TITLE_PRINTER_SELECT}

    ' The original button is removed before the new one is inserted, so the new button takes its
    ' first position.
    toolStr.Items.RemoveAt(0)
    toolStr.Items.Insert(0, printerSelectButton)
    ' 置き換えたボタンがクリックされた時の処理
    AddHandler printerSelectButton.Click, AddressOf Print_Start
  End Sub

  '***************************************************************************************
  ' 機能      : 印刷処理
  ' 返り値    : なし
  ' 機能説明  : 印刷処理
  ' 備考      : 
  '***************************************************************************************
  Private Sub Print_Start(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The printer the user picks in the dialog is applied to prtFileDoc before Print is called.
    prtDlg.Document = prtFileDoc

    If prtDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
      ' The job is named after the loaded log file without its extension; PrtFileDoc_PrintPage
      ' then renders it again for the chosen printer.
      prtFileDoc.DocumentName = Path.GetFileNameWithoutExtension(LogFileInfo.FileName)
      prtFileDoc.Print()
    End If
  End Sub

End Class
