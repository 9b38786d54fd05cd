<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFilemanage
  Inherits System.Windows.Forms.Form

  'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows フォーム デザイナーで必要です。
  Private components As System.ComponentModel.IContainer

  'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
  'Windows フォーム デザイナーを使用して変更できます。  
  'コード エディターを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFilemanage))
    Me.lstDataFile = New System.Windows.Forms.ListBox()
    Me.grpFileInfo = New System.Windows.Forms.GroupBox()
    Me.LblResponseTimeAdjValueUnit = New System.Windows.Forms.Label()
    Me.LblResponseTimeAdjValue = New System.Windows.Forms.Label()
    Me.LblResponseTimeAdjValueTitle = New System.Windows.Forms.Label()
    Me.LblLogIntervalUnit = New System.Windows.Forms.Label()
    Me.LblJudgeTimeUnit = New System.Windows.Forms.Label()
    Me.LblLogInterval = New System.Windows.Forms.Label()
    Me.LblJudgeRange = New System.Windows.Forms.Label()
    Me.LblJudgeTime = New System.Windows.Forms.Label()
    Me.LblLogIntervalTitle = New System.Windows.Forms.Label()
    Me.LblJudgeRangeTitle = New System.Windows.Forms.Label()
    Me.LblJudgeTimeTitle = New System.Windows.Forms.Label()
    Me.LblMeasureMode = New System.Windows.Forms.Label()
    Me.LblMeasureModeTitle = New System.Windows.Forms.Label()
    Me.LblComment = New System.Windows.Forms.Label()
    Me.LblPerson = New System.Windows.Forms.Label()
    Me.LblMeasureValue = New System.Windows.Forms.Label()
    Me.lblPersonTitle = New System.Windows.Forms.Label()
    Me.LblSerialNo = New System.Windows.Forms.Label()
    Me.LblMeasureDateTime = New System.Windows.Forms.Label()
    Me.lblCommentTitle = New System.Windows.Forms.Label()
    Me.LblMeasureValueTitle = New System.Windows.Forms.Label()
    Me.LblSerialNoTitle = New System.Windows.Forms.Label()
    Me.LblMeasureDateTimeTitle = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.lblExitTitle = New System.Windows.Forms.Label()
    Me.lblPrintTitle = New System.Windows.Forms.Label()
    Me.lblFileDeleteTitle = New System.Windows.Forms.Label()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.btnFileDelete = New System.Windows.Forms.Button()
    Me.btnPrint = New System.Windows.Forms.Button()
    Me.btnReturn = New System.Windows.Forms.Button()
    Me.prtPreView = New System.Windows.Forms.PrintPreviewDialog()
    Me.dlgCSVFileSave = New System.Windows.Forms.SaveFileDialog()
    Me.prtFileDoc = New System.Drawing.Printing.PrintDocument()
    Me.prtDlg = New System.Windows.Forms.PrintDialog()
    Me.grpFileInfo.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'lstDataFile
    '
    resources.ApplyResources(Me.lstDataFile, "lstDataFile")
    Me.lstDataFile.FormattingEnabled = True
    Me.lstDataFile.Name = "lstDataFile"
    Me.lstDataFile.TabStop = False
    Me.ToolTip1.SetToolTip(Me.lstDataFile, resources.GetString("lstDataFile.ToolTip"))
    '
    'grpFileInfo
    '
    resources.ApplyResources(Me.grpFileInfo, "grpFileInfo")
    Me.grpFileInfo.Controls.Add(Me.LblResponseTimeAdjValueUnit)
    Me.grpFileInfo.Controls.Add(Me.LblResponseTimeAdjValue)
    Me.grpFileInfo.Controls.Add(Me.LblResponseTimeAdjValueTitle)
    Me.grpFileInfo.Controls.Add(Me.LblLogIntervalUnit)
    Me.grpFileInfo.Controls.Add(Me.LblJudgeTimeUnit)
    Me.grpFileInfo.Controls.Add(Me.LblLogInterval)
    Me.grpFileInfo.Controls.Add(Me.LblJudgeRange)
    Me.grpFileInfo.Controls.Add(Me.LblJudgeTime)
    Me.grpFileInfo.Controls.Add(Me.LblLogIntervalTitle)
    Me.grpFileInfo.Controls.Add(Me.LblJudgeRangeTitle)
    Me.grpFileInfo.Controls.Add(Me.LblJudgeTimeTitle)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureMode)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureModeTitle)
    Me.grpFileInfo.Controls.Add(Me.LblComment)
    Me.grpFileInfo.Controls.Add(Me.LblPerson)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureValue)
    Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
    Me.grpFileInfo.Controls.Add(Me.LblSerialNo)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureDateTime)
    Me.grpFileInfo.Controls.Add(Me.lblCommentTitle)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureValueTitle)
    Me.grpFileInfo.Controls.Add(Me.LblSerialNoTitle)
    Me.grpFileInfo.Controls.Add(Me.LblMeasureDateTimeTitle)
    Me.grpFileInfo.Name = "grpFileInfo"
    Me.grpFileInfo.TabStop = False
    Me.ToolTip1.SetToolTip(Me.grpFileInfo, resources.GetString("grpFileInfo.ToolTip"))
    '
    'LblResponseTimeAdjValueUnit
    '
    resources.ApplyResources(Me.LblResponseTimeAdjValueUnit, "LblResponseTimeAdjValueUnit")
    Me.LblResponseTimeAdjValueUnit.Name = "LblResponseTimeAdjValueUnit"
    Me.ToolTip1.SetToolTip(Me.LblResponseTimeAdjValueUnit, resources.GetString("LblResponseTimeAdjValueUnit.ToolTip"))
    '
    'LblResponseTimeAdjValue
    '
    resources.ApplyResources(Me.LblResponseTimeAdjValue, "LblResponseTimeAdjValue")
    Me.LblResponseTimeAdjValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblResponseTimeAdjValue.Name = "LblResponseTimeAdjValue"
    Me.ToolTip1.SetToolTip(Me.LblResponseTimeAdjValue, resources.GetString("LblResponseTimeAdjValue.ToolTip"))
    '
    'LblResponseTimeAdjValueTitle
    '
    resources.ApplyResources(Me.LblResponseTimeAdjValueTitle, "LblResponseTimeAdjValueTitle")
    Me.LblResponseTimeAdjValueTitle.Name = "LblResponseTimeAdjValueTitle"
    Me.ToolTip1.SetToolTip(Me.LblResponseTimeAdjValueTitle, resources.GetString("LblResponseTimeAdjValueTitle.ToolTip"))
    '
    'LblLogIntervalUnit
    '
    resources.ApplyResources(Me.LblLogIntervalUnit, "LblLogIntervalUnit")
    Me.LblLogIntervalUnit.Name = "LblLogIntervalUnit"
    Me.ToolTip1.SetToolTip(Me.LblLogIntervalUnit, resources.GetString("LblLogIntervalUnit.ToolTip"))
    '
    'LblJudgeTimeUnit
    '
    resources.ApplyResources(Me.LblJudgeTimeUnit, "LblJudgeTimeUnit")
    Me.LblJudgeTimeUnit.Name = "LblJudgeTimeUnit"
    Me.ToolTip1.SetToolTip(Me.LblJudgeTimeUnit, resources.GetString("LblJudgeTimeUnit.ToolTip"))
    '
    'LblLogInterval
    '
    resources.ApplyResources(Me.LblLogInterval, "LblLogInterval")
    Me.LblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblLogInterval.Name = "LblLogInterval"
    Me.ToolTip1.SetToolTip(Me.LblLogInterval, resources.GetString("LblLogInterval.ToolTip"))
    '
    'LblJudgeRange
    '
    resources.ApplyResources(Me.LblJudgeRange, "LblJudgeRange")
    Me.LblJudgeRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblJudgeRange.Name = "LblJudgeRange"
    Me.ToolTip1.SetToolTip(Me.LblJudgeRange, resources.GetString("LblJudgeRange.ToolTip"))
    '
    'LblJudgeTime
    '
    resources.ApplyResources(Me.LblJudgeTime, "LblJudgeTime")
    Me.LblJudgeTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblJudgeTime.Name = "LblJudgeTime"
    Me.ToolTip1.SetToolTip(Me.LblJudgeTime, resources.GetString("LblJudgeTime.ToolTip"))
    '
    'LblLogIntervalTitle
    '
    resources.ApplyResources(Me.LblLogIntervalTitle, "LblLogIntervalTitle")
    Me.LblLogIntervalTitle.Name = "LblLogIntervalTitle"
    Me.ToolTip1.SetToolTip(Me.LblLogIntervalTitle, resources.GetString("LblLogIntervalTitle.ToolTip"))
    '
    'LblJudgeRangeTitle
    '
    resources.ApplyResources(Me.LblJudgeRangeTitle, "LblJudgeRangeTitle")
    Me.LblJudgeRangeTitle.Name = "LblJudgeRangeTitle"
    Me.ToolTip1.SetToolTip(Me.LblJudgeRangeTitle, resources.GetString("LblJudgeRangeTitle.ToolTip"))
    '
    'LblJudgeTimeTitle
    '
    resources.ApplyResources(Me.LblJudgeTimeTitle, "LblJudgeTimeTitle")
    Me.LblJudgeTimeTitle.Name = "LblJudgeTimeTitle"
    Me.ToolTip1.SetToolTip(Me.LblJudgeTimeTitle, resources.GetString("LblJudgeTimeTitle.ToolTip"))
    '
    'LblMeasureMode
    '
    resources.ApplyResources(Me.LblMeasureMode, "LblMeasureMode")
    Me.LblMeasureMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblMeasureMode.Name = "LblMeasureMode"
    Me.ToolTip1.SetToolTip(Me.LblMeasureMode, resources.GetString("LblMeasureMode.ToolTip"))
    '
    'LblMeasureModeTitle
    '
    resources.ApplyResources(Me.LblMeasureModeTitle, "LblMeasureModeTitle")
    Me.LblMeasureModeTitle.Name = "LblMeasureModeTitle"
    Me.ToolTip1.SetToolTip(Me.LblMeasureModeTitle, resources.GetString("LblMeasureModeTitle.ToolTip"))
    '
    'LblComment
    '
    resources.ApplyResources(Me.LblComment, "LblComment")
    Me.LblComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblComment.Name = "LblComment"
    Me.ToolTip1.SetToolTip(Me.LblComment, resources.GetString("LblComment.ToolTip"))
    '
    'LblPerson
    '
    resources.ApplyResources(Me.LblPerson, "LblPerson")
    Me.LblPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblPerson.Name = "LblPerson"
    Me.ToolTip1.SetToolTip(Me.LblPerson, resources.GetString("LblPerson.ToolTip"))
    '
    'LblMeasureValue
    '
    resources.ApplyResources(Me.LblMeasureValue, "LblMeasureValue")
    Me.LblMeasureValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblMeasureValue.Name = "LblMeasureValue"
    Me.ToolTip1.SetToolTip(Me.LblMeasureValue, resources.GetString("LblMeasureValue.ToolTip"))
    '
    'lblPersonTitle
    '
    resources.ApplyResources(Me.lblPersonTitle, "lblPersonTitle")
    Me.lblPersonTitle.Name = "lblPersonTitle"
    Me.ToolTip1.SetToolTip(Me.lblPersonTitle, resources.GetString("lblPersonTitle.ToolTip"))
    '
    'LblSerialNo
    '
    resources.ApplyResources(Me.LblSerialNo, "LblSerialNo")
    Me.LblSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblSerialNo.Name = "LblSerialNo"
    Me.ToolTip1.SetToolTip(Me.LblSerialNo, resources.GetString("LblSerialNo.ToolTip"))
    '
    'LblMeasureDateTime
    '
    resources.ApplyResources(Me.LblMeasureDateTime, "LblMeasureDateTime")
    Me.LblMeasureDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblMeasureDateTime.Name = "LblMeasureDateTime"
    Me.ToolTip1.SetToolTip(Me.LblMeasureDateTime, resources.GetString("LblMeasureDateTime.ToolTip"))
    '
    'lblCommentTitle
    '
    resources.ApplyResources(Me.lblCommentTitle, "lblCommentTitle")
    Me.lblCommentTitle.Name = "lblCommentTitle"
    Me.ToolTip1.SetToolTip(Me.lblCommentTitle, resources.GetString("lblCommentTitle.ToolTip"))
    '
    'LblMeasureValueTitle
    '
    resources.ApplyResources(Me.LblMeasureValueTitle, "LblMeasureValueTitle")
    Me.LblMeasureValueTitle.Name = "LblMeasureValueTitle"
    Me.ToolTip1.SetToolTip(Me.LblMeasureValueTitle, resources.GetString("LblMeasureValueTitle.ToolTip"))
    '
    'LblSerialNoTitle
    '
    resources.ApplyResources(Me.LblSerialNoTitle, "LblSerialNoTitle")
    Me.LblSerialNoTitle.Name = "LblSerialNoTitle"
    Me.ToolTip1.SetToolTip(Me.LblSerialNoTitle, resources.GetString("LblSerialNoTitle.ToolTip"))
    '
    'LblMeasureDateTimeTitle
    '
    resources.ApplyResources(Me.LblMeasureDateTimeTitle, "LblMeasureDateTimeTitle")
    Me.LblMeasureDateTimeTitle.Name = "LblMeasureDateTimeTitle"
    Me.ToolTip1.SetToolTip(Me.LblMeasureDateTimeTitle, resources.GetString("LblMeasureDateTimeTitle.ToolTip"))
    '
    'GroupBox1
    '
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.Controls.Add(Me.lstDataFile)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
    '
    'lblExitTitle
    '
    resources.ApplyResources(Me.lblExitTitle, "lblExitTitle")
    Me.lblExitTitle.Name = "lblExitTitle"
    Me.ToolTip1.SetToolTip(Me.lblExitTitle, resources.GetString("lblExitTitle.ToolTip"))
    '
    'lblPrintTitle
    '
    resources.ApplyResources(Me.lblPrintTitle, "lblPrintTitle")
    Me.lblPrintTitle.Name = "lblPrintTitle"
    Me.ToolTip1.SetToolTip(Me.lblPrintTitle, resources.GetString("lblPrintTitle.ToolTip"))
    '
    'lblFileDeleteTitle
    '
    resources.ApplyResources(Me.lblFileDeleteTitle, "lblFileDeleteTitle")
    Me.lblFileDeleteTitle.Name = "lblFileDeleteTitle"
    Me.ToolTip1.SetToolTip(Me.lblFileDeleteTitle, resources.GetString("lblFileDeleteTitle.ToolTip"))
    '
    'btnFileDelete
    '
    resources.ApplyResources(Me.btnFileDelete, "btnFileDelete")
    Me.btnFileDelete.Image = My.Resources.imgDelete
    Me.btnFileDelete.Name = "btnFileDelete"
    Me.ToolTip1.SetToolTip(Me.btnFileDelete, resources.GetString("btnFileDelete.ToolTip"))
    Me.btnFileDelete.UseVisualStyleBackColor = True
    '
    'btnPrint
    '
    resources.ApplyResources(Me.btnPrint, "btnPrint")
    Me.btnPrint.Image = My.Resources.imgPrint
    Me.btnPrint.Name = "btnPrint"
    Me.ToolTip1.SetToolTip(Me.btnPrint, resources.GetString("btnPrint.ToolTip"))
    Me.btnPrint.UseVisualStyleBackColor = True
    '
    'btnReturn
    '
    resources.ApplyResources(Me.btnReturn, "btnReturn")
    Me.btnReturn.Image = My.Resources.imgBack
    Me.btnReturn.Name = "btnReturn"
    Me.ToolTip1.SetToolTip(Me.btnReturn, resources.GetString("btnReturn.ToolTip"))
    Me.btnReturn.UseVisualStyleBackColor = True
    '
    'prtPreView
    '
    resources.ApplyResources(Me.prtPreView, "prtPreView")
    Me.prtPreView.Name = "prtPreView"
    Me.ToolTip1.SetToolTip(Me.prtPreView, resources.GetString("prtPreView.ToolTip"))
    '
    'dlgCSVFileSave
    '
    resources.ApplyResources(Me.dlgCSVFileSave, "dlgCSVFileSave")
    '
    'prtFileDoc
    '
    Me.prtFileDoc.DocumentName = "ファイル情報ドキュメント"
    '
    'prtDlg
    '
    Me.prtDlg.UseEXDialog = True
    '
    'FrmFilemanage
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.lblFileDeleteTitle)
    Me.Controls.Add(Me.btnFileDelete)
    Me.Controls.Add(Me.lblPrintTitle)
    Me.Controls.Add(Me.btnPrint)
    Me.Controls.Add(Me.lblExitTitle)
    Me.Controls.Add(Me.btnReturn)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.grpFileInfo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmFilemanage"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
    Me.grpFileInfo.ResumeLayout(False)
    Me.grpFileInfo.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lstDataFile As System.Windows.Forms.ListBox
  Friend WithEvents grpFileInfo As System.Windows.Forms.GroupBox
  Friend WithEvents lblCommentTitle As System.Windows.Forms.Label
  Friend WithEvents LblMeasureValueTitle As System.Windows.Forms.Label
  Friend WithEvents LblSerialNoTitle As System.Windows.Forms.Label
  Friend WithEvents LblMeasureDateTimeTitle As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents lblExitTitle As System.Windows.Forms.Label
  Friend WithEvents btnReturn As System.Windows.Forms.Button
  Friend WithEvents btnFileDelete As System.Windows.Forms.Button
  Friend WithEvents lblPrintTitle As System.Windows.Forms.Label
  Friend WithEvents btnPrint As System.Windows.Forms.Button
  Friend WithEvents lblFileDeleteTitle As System.Windows.Forms.Label
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents LblSerialNo As System.Windows.Forms.Label
  Friend WithEvents LblMeasureDateTime As System.Windows.Forms.Label
  Friend WithEvents lblPersonTitle As System.Windows.Forms.Label
  Friend WithEvents dlgCSVFileSave As System.Windows.Forms.SaveFileDialog
  Friend WithEvents prtFileDoc As System.Drawing.Printing.PrintDocument
  Friend WithEvents prtPreView As System.Windows.Forms.PrintPreviewDialog
  Friend WithEvents prtDlg As System.Windows.Forms.PrintDialog
  Friend WithEvents LblComment As System.Windows.Forms.Label
  Friend WithEvents LblPerson As System.Windows.Forms.Label
  Friend WithEvents LblMeasureValue As System.Windows.Forms.Label
  Friend WithEvents LblMeasureMode As System.Windows.Forms.Label
  Friend WithEvents LblMeasureModeTitle As System.Windows.Forms.Label
  Friend WithEvents LblLogIntervalTitle As System.Windows.Forms.Label
  Friend WithEvents LblJudgeRangeTitle As System.Windows.Forms.Label
  Friend WithEvents LblJudgeTimeTitle As System.Windows.Forms.Label
  Friend WithEvents LblLogInterval As System.Windows.Forms.Label
  Friend WithEvents LblJudgeRange As System.Windows.Forms.Label
  Friend WithEvents LblJudgeTime As System.Windows.Forms.Label
  Friend WithEvents LblJudgeTimeUnit As System.Windows.Forms.Label
  Friend WithEvents LblLogIntervalUnit As System.Windows.Forms.Label
  Friend WithEvents LblResponseTimeAdjValue As System.Windows.Forms.Label
  Friend WithEvents LblResponseTimeAdjValueTitle As System.Windows.Forms.Label
  Friend WithEvents LblResponseTimeAdjValueUnit As System.Windows.Forms.Label
End Class
