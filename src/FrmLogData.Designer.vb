<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogData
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogData))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpLogData = New System.Windows.Forms.GroupBox()
        Me.DgvMeasureData = New System.Windows.Forms.DataGridView()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCellTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCellAw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHumi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFileSaveTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.LblResponseTimeUnit = New System.Windows.Forms.Label()
        Me.TxtResponseTime = New System.Windows.Forms.TextBox()
        Me.LblResponseTimeTitle = New System.Windows.Forms.Label()
        Me.TxtLogInterval = New System.Windows.Forms.TextBox()
        Me.TxtJudgeRange = New System.Windows.Forms.TextBox()
        Me.TxtJudgeTime = New System.Windows.Forms.TextBox()
        Me.LblLogIntervalUnit = New System.Windows.Forms.Label()
        Me.LblJudgeTimeUnit = New System.Windows.Forms.Label()
        Me.LblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.LblJudgeRangeTitle = New System.Windows.Forms.Label()
        Me.LblJudgeTimeTitle = New System.Windows.Forms.Label()
        Me.TxtPerson = New System.Windows.Forms.TextBox()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblMemoTitle = New System.Windows.Forms.Label()
        Me.TxtComment = New System.Windows.Forms.TextBox()
        Me.LblMeasureValueTitle = New System.Windows.Forms.Label()
        Me.TxtMeasureValue = New System.Windows.Forms.TextBox()
        Me.TxtSerialNo = New System.Windows.Forms.TextBox()
        Me.TxtMeasureDateTime = New System.Windows.Forms.TextBox()
        Me.LblSerialNoTitle = New System.Windows.Forms.Label()
        Me.lblReturnTitle = New System.Windows.Forms.Label()
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnFileSave = New System.Windows.Forms.Button()
        Me.grpLogData.SuspendLayout()
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLogData
        '
        resources.ApplyResources(Me.grpLogData, "grpLogData")
        Me.grpLogData.Controls.Add(Me.DgvMeasureData)
        Me.grpLogData.Name = "grpLogData"
        Me.grpLogData.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpLogData, resources.GetString("grpLogData.ToolTip"))
        '
        'DgvMeasureData
        '
        resources.ApplyResources(Me.DgvMeasureData, "DgvMeasureData")
        Me.DgvMeasureData.AllowUserToAddRows = False
        Me.DgvMeasureData.AllowUserToDeleteRows = False
        Me.DgvMeasureData.AllowUserToResizeColumns = False
        Me.DgvMeasureData.AllowUserToResizeRows = False
        Me.DgvMeasureData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvMeasureData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvMeasureData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvMeasureData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.colDateTime, Me.colCellTemp, Me.colCellAw, Me.colTemp, Me.colHumi})
        Me.DgvMeasureData.MultiSelect = False
        Me.DgvMeasureData.Name = "DgvMeasureData"
        Me.DgvMeasureData.RowHeadersVisible = False
        Me.DgvMeasureData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvMeasureData.RowTemplate.Height = 21
        Me.DgvMeasureData.RowTemplate.ReadOnly = True
        Me.DgvMeasureData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvMeasureData.TabStop = False
        Me.ToolTip1.SetToolTip(Me.DgvMeasureData, resources.GetString("DgvMeasureData.ToolTip"))
        '
        'No
        '
        Me.No.DataPropertyName = "No"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.No.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.No, "No")
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDateTime
        '
        Me.colDateTime.DataPropertyName = "MeasureDateTime"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDateTime.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colDateTime, "colDateTime")
        Me.colDateTime.Name = "colDateTime"
        Me.colDateTime.ReadOnly = True
        Me.colDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCellTemp
        '
        Me.colCellTemp.DataPropertyName = "CellTemp"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0.0"
        Me.colCellTemp.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.colCellTemp, "colCellTemp")
        Me.colCellTemp.Name = "colCellTemp"
        Me.colCellTemp.ReadOnly = True
        Me.colCellTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCellTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCellAw
        '
        Me.colCellAw.DataPropertyName = "CellAw"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.000"
        Me.colCellAw.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.colCellAw, "colCellAw")
        Me.colCellAw.Name = "colCellAw"
        Me.colCellAw.ReadOnly = True
        Me.colCellAw.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCellAw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colTemp
        '
        Me.colTemp.DataPropertyName = "Temp"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.0"
        Me.colTemp.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colTemp, "colTemp")
        Me.colTemp.Name = "colTemp"
        Me.colTemp.ReadOnly = True
        Me.colTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHumi
        '
        Me.colHumi.DataPropertyName = "Humi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.0"
        Me.colHumi.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.colHumi, "colHumi")
        Me.colHumi.Name = "colHumi"
        Me.colHumi.ReadOnly = True
        Me.colHumi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colHumi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblFileSaveTitle
        '
        resources.ApplyResources(Me.lblFileSaveTitle, "lblFileSaveTitle")
        Me.lblFileSaveTitle.Name = "lblFileSaveTitle"
        Me.ToolTip1.SetToolTip(Me.lblFileSaveTitle, resources.GetString("lblFileSaveTitle.ToolTip"))
        '
        'lblStartDateTimeTitle
        '
        resources.ApplyResources(Me.lblStartDateTimeTitle, "lblStartDateTimeTitle")
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.ToolTip1.SetToolTip(Me.lblStartDateTimeTitle, resources.GetString("lblStartDateTimeTitle.ToolTip"))
        '
        'grpFileInfo
        '
        resources.ApplyResources(Me.grpFileInfo, "grpFileInfo")
        Me.grpFileInfo.Controls.Add(Me.LblResponseTimeUnit)
        Me.grpFileInfo.Controls.Add(Me.TxtResponseTime)
        Me.grpFileInfo.Controls.Add(Me.LblResponseTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.TxtLogInterval)
        Me.grpFileInfo.Controls.Add(Me.TxtJudgeRange)
        Me.grpFileInfo.Controls.Add(Me.TxtJudgeTime)
        Me.grpFileInfo.Controls.Add(Me.LblLogIntervalUnit)
        Me.grpFileInfo.Controls.Add(Me.LblJudgeTimeUnit)
        Me.grpFileInfo.Controls.Add(Me.LblLogIntervalTitle)
        Me.grpFileInfo.Controls.Add(Me.LblJudgeRangeTitle)
        Me.grpFileInfo.Controls.Add(Me.LblJudgeTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.TxtPerson)
        Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
        Me.grpFileInfo.Controls.Add(Me.lblMemoTitle)
        Me.grpFileInfo.Controls.Add(Me.TxtComment)
        Me.grpFileInfo.Controls.Add(Me.LblMeasureValueTitle)
        Me.grpFileInfo.Controls.Add(Me.TxtMeasureValue)
        Me.grpFileInfo.Controls.Add(Me.TxtSerialNo)
        Me.grpFileInfo.Controls.Add(Me.TxtMeasureDateTime)
        Me.grpFileInfo.Controls.Add(Me.LblSerialNoTitle)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTimeTitle)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpFileInfo, resources.GetString("grpFileInfo.ToolTip"))
        '
        'LblResponseTimeUnit
        '
        resources.ApplyResources(Me.LblResponseTimeUnit, "LblResponseTimeUnit")
        Me.LblResponseTimeUnit.Name = "LblResponseTimeUnit"
        Me.ToolTip1.SetToolTip(Me.LblResponseTimeUnit, resources.GetString("LblResponseTimeUnit.ToolTip"))
        '
        'TxtResponseTime
        '
        resources.ApplyResources(Me.TxtResponseTime, "TxtResponseTime")
        Me.TxtResponseTime.BackColor = System.Drawing.SystemColors.Window
        Me.TxtResponseTime.Name = "TxtResponseTime"
        Me.TxtResponseTime.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtResponseTime, resources.GetString("TxtResponseTime.ToolTip"))
        '
        'LblResponseTimeTitle
        '
        resources.ApplyResources(Me.LblResponseTimeTitle, "LblResponseTimeTitle")
        Me.LblResponseTimeTitle.Name = "LblResponseTimeTitle"
        Me.ToolTip1.SetToolTip(Me.LblResponseTimeTitle, resources.GetString("LblResponseTimeTitle.ToolTip"))
        '
        'TxtLogInterval
        '
        resources.ApplyResources(Me.TxtLogInterval, "TxtLogInterval")
        Me.TxtLogInterval.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLogInterval.Name = "TxtLogInterval"
        Me.TxtLogInterval.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtLogInterval, resources.GetString("TxtLogInterval.ToolTip"))
        '
        'TxtJudgeRange
        '
        resources.ApplyResources(Me.TxtJudgeRange, "TxtJudgeRange")
        Me.TxtJudgeRange.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJudgeRange.Name = "TxtJudgeRange"
        Me.TxtJudgeRange.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtJudgeRange, resources.GetString("TxtJudgeRange.ToolTip"))
        '
        'TxtJudgeTime
        '
        resources.ApplyResources(Me.TxtJudgeTime, "TxtJudgeTime")
        Me.TxtJudgeTime.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJudgeTime.Name = "TxtJudgeTime"
        Me.TxtJudgeTime.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtJudgeTime, resources.GetString("TxtJudgeTime.ToolTip"))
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
        'TxtPerson
        '
        resources.ApplyResources(Me.TxtPerson, "TxtPerson")
        Me.TxtPerson.Name = "TxtPerson"
        Me.ToolTip1.SetToolTip(Me.TxtPerson, resources.GetString("TxtPerson.ToolTip"))
        '
        'lblPersonTitle
        '
        resources.ApplyResources(Me.lblPersonTitle, "lblPersonTitle")
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.ToolTip1.SetToolTip(Me.lblPersonTitle, resources.GetString("lblPersonTitle.ToolTip"))
        '
        'lblMemoTitle
        '
        resources.ApplyResources(Me.lblMemoTitle, "lblMemoTitle")
        Me.lblMemoTitle.Name = "lblMemoTitle"
        Me.ToolTip1.SetToolTip(Me.lblMemoTitle, resources.GetString("lblMemoTitle.ToolTip"))
        '
        'TxtComment
        '
        resources.ApplyResources(Me.TxtComment, "TxtComment")
        Me.TxtComment.Name = "TxtComment"
        Me.ToolTip1.SetToolTip(Me.TxtComment, resources.GetString("TxtComment.ToolTip"))
        '
        'LblMeasureValueTitle
        '
        resources.ApplyResources(Me.LblMeasureValueTitle, "LblMeasureValueTitle")
        Me.LblMeasureValueTitle.Name = "LblMeasureValueTitle"
        Me.ToolTip1.SetToolTip(Me.LblMeasureValueTitle, resources.GetString("LblMeasureValueTitle.ToolTip"))
        '
        'TxtMeasureValue
        '
        resources.ApplyResources(Me.TxtMeasureValue, "TxtMeasureValue")
        Me.TxtMeasureValue.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMeasureValue.Name = "TxtMeasureValue"
        Me.TxtMeasureValue.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtMeasureValue, resources.GetString("TxtMeasureValue.ToolTip"))
        '
        'TxtSerialNo
        '
        resources.ApplyResources(Me.TxtSerialNo, "TxtSerialNo")
        Me.TxtSerialNo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSerialNo.Name = "TxtSerialNo"
        Me.TxtSerialNo.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtSerialNo, resources.GetString("TxtSerialNo.ToolTip"))
        '
        'TxtMeasureDateTime
        '
        resources.ApplyResources(Me.TxtMeasureDateTime, "TxtMeasureDateTime")
        Me.TxtMeasureDateTime.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMeasureDateTime.Name = "TxtMeasureDateTime"
        Me.TxtMeasureDateTime.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TxtMeasureDateTime, resources.GetString("TxtMeasureDateTime.ToolTip"))
        '
        'LblSerialNoTitle
        '
        resources.ApplyResources(Me.LblSerialNoTitle, "LblSerialNoTitle")
        Me.LblSerialNoTitle.Name = "LblSerialNoTitle"
        Me.ToolTip1.SetToolTip(Me.LblSerialNoTitle, resources.GetString("LblSerialNoTitle.ToolTip"))
        '
        'lblReturnTitle
        '
        resources.ApplyResources(Me.lblReturnTitle, "lblReturnTitle")
        Me.lblReturnTitle.Name = "lblReturnTitle"
        Me.ToolTip1.SetToolTip(Me.lblReturnTitle, resources.GetString("lblReturnTitle.ToolTip"))
        '
        'dlgFileSave
        '
        resources.ApplyResources(Me.dlgFileSave, "dlgFileSave")
        '
        'btnReturn
        '
        resources.ApplyResources(Me.btnReturn, "btnReturn")
        Me.btnReturn.Image = My.Resources.Resources.imgBack
        Me.btnReturn.Name = "btnReturn"
        Me.ToolTip1.SetToolTip(Me.btnReturn, resources.GetString("btnReturn.ToolTip"))
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnFileSave
        '
        resources.ApplyResources(Me.btnFileSave, "btnFileSave")
        Me.btnFileSave.Image = My.Resources.Resources.imgFileSave
        Me.btnFileSave.Name = "btnFileSave"
        Me.ToolTip1.SetToolTip(Me.btnFileSave, resources.GetString("btnFileSave.ToolTip"))
        Me.btnFileSave.UseVisualStyleBackColor = True
        '
        'FrmLogData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblReturnTitle)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.grpFileInfo)
        Me.Controls.Add(Me.lblFileSaveTitle)
        Me.Controls.Add(Me.btnFileSave)
        Me.Controls.Add(Me.grpLogData)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogData"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.grpLogData.ResumeLayout(False)
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpLogData As GroupBox
    Friend WithEvents btnFileSave As Button
    Friend WithEvents lblFileSaveTitle As Label
    Friend WithEvents lblStartDateTimeTitle As Label
    Friend WithEvents grpFileInfo As GroupBox
    Friend WithEvents lblMemoTitle As Label
    Friend WithEvents TxtComment As TextBox
    Friend WithEvents LblMeasureValueTitle As Label
    Friend WithEvents TxtMeasureValue As TextBox
    Friend WithEvents TxtSerialNo As TextBox
    Friend WithEvents TxtMeasureDateTime As TextBox
    Friend WithEvents LblSerialNoTitle As Label
    Friend WithEvents DgvMeasureData As DataGridView
    Friend WithEvents lblReturnTitle As Label
    Friend WithEvents btnReturn As Button
    Friend WithEvents dlgFileSave As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtPerson As TextBox
    Friend WithEvents lblPersonTitle As Label
    Friend WithEvents No As DataGridViewTextBoxColumn
    Friend WithEvents colDateTime As DataGridViewTextBoxColumn
    Friend WithEvents colCellTemp As DataGridViewTextBoxColumn
    Friend WithEvents colCellAw As DataGridViewTextBoxColumn
    Friend WithEvents colTemp As DataGridViewTextBoxColumn
    Friend WithEvents colHumi As DataGridViewTextBoxColumn
    Friend WithEvents LblLogIntervalUnit As Label
    Friend WithEvents LblJudgeTimeUnit As Label
    Friend WithEvents LblLogIntervalTitle As Label
    Friend WithEvents LblJudgeRangeTitle As Label
    Friend WithEvents LblJudgeTimeTitle As Label
    Friend WithEvents TxtLogInterval As TextBox
    Friend WithEvents TxtJudgeRange As TextBox
    Friend WithEvents TxtJudgeTime As TextBox
    Friend WithEvents LblResponseTimeTitle As Label
    Friend WithEvents LblResponseTimeUnit As Label
    Friend WithEvents TxtResponseTime As TextBox
End Class
