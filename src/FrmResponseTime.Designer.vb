<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmResponseTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmResponseTime))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.UdMeasureTime = New System.Windows.Forms.NumericUpDown()
        Me.UdLoggingTime = New System.Windows.Forms.NumericUpDown()
        Me.LblMeasureTimeUnit = New System.Windows.Forms.Label()
        Me.LblLoggingTimeUnit = New System.Windows.Forms.Label()
        Me.LblMeasureTimeTitle = New System.Windows.Forms.Label()
        Me.LblLoggingTimeTitle = New System.Windows.Forms.Label()
        Me.DgvMeasureData = New System.Windows.Forms.DataGridView()
        Me.GrpSample = New System.Windows.Forms.GroupBox()
        Me.BtnSaveCsvFile = New System.Windows.Forms.Button()
        Me.LblPrgressTitle = New System.Windows.Forms.Label()
        Me.PrgSampleTime = New System.Windows.Forms.ProgressBar()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TmrSampleInterval = New System.Windows.Forms.Timer(Me.components)
        Me.GrpResult = New System.Windows.Forms.GroupBox()
        Me.LblResponseTimeAdjUnit = New System.Windows.Forms.Label()
        Me.BtnSaveCell = New System.Windows.Forms.Button()
        Me.LblResponseTimeAdjValue = New System.Windows.Forms.Label()
        Me.LblResponseTimeAdjTitle = New System.Windows.Forms.Label()
        Me.LblResponseTimeTitle = New System.Windows.Forms.Label()
        Me.LblResponseTimeUnit = New System.Windows.Forms.Label()
        Me.LblMeasureTimeValue = New System.Windows.Forms.Label()
        Me.Lbl5minUnit = New System.Windows.Forms.Label()
        Me.LblMeasure5minValue = New System.Windows.Forms.Label()
        Me.Lbl5minTitle = New System.Windows.Forms.Label()
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.TmrProcess = New System.Windows.Forms.Timer(Me.components)
        Me.GrpMeasure = New System.Windows.Forms.GroupBox()
        Me.LblCellTempUnit = New System.Windows.Forms.Label()
        Me.LblAwUnit = New System.Windows.Forms.Label()
        Me.LblCellTemp = New System.Windows.Forms.Label()
        Me.LblAw = New System.Windows.Forms.Label()
        Me.LblCellTempTitle = New System.Windows.Forms.Label()
        Me.LblAwTitle = New System.Windows.Forms.Label()
        Me.GrpCellType = New System.Windows.Forms.GroupBox()
        Me.OptCellType_AD = New System.Windows.Forms.RadioButton()
        Me.OptCellType_SHT3x = New System.Windows.Forms.RadioButton()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SampleTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCellTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCellAw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHumi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.UdMeasureTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UdLoggingTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSample.SuspendLayout()
        Me.GrpResult.SuspendLayout()
        Me.GrpMeasure.SuspendLayout()
        Me.GrpCellType.SuspendLayout()
        Me.SuspendLayout()
        '
        'UdMeasureTime
        '
        resources.ApplyResources(Me.UdMeasureTime, "UdMeasureTime")
        Me.UdMeasureTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UdMeasureTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UdMeasureTime.Name = "UdMeasureTime"
        Me.UdMeasureTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'UdLoggingTime
        '
        resources.ApplyResources(Me.UdLoggingTime, "UdLoggingTime")
        Me.UdLoggingTime.Name = "UdLoggingTime"
        '
        'LblMeasureTimeUnit
        '
        resources.ApplyResources(Me.LblMeasureTimeUnit, "LblMeasureTimeUnit")
        Me.LblMeasureTimeUnit.Name = "LblMeasureTimeUnit"
        '
        'LblLoggingTimeUnit
        '
        resources.ApplyResources(Me.LblLoggingTimeUnit, "LblLoggingTimeUnit")
        Me.LblLoggingTimeUnit.Name = "LblLoggingTimeUnit"
        '
        'LblMeasureTimeTitle
        '
        resources.ApplyResources(Me.LblMeasureTimeTitle, "LblMeasureTimeTitle")
        Me.LblMeasureTimeTitle.Name = "LblMeasureTimeTitle"
        '
        'LblLoggingTimeTitle
        '
        resources.ApplyResources(Me.LblLoggingTimeTitle, "LblLoggingTimeTitle")
        Me.LblLoggingTimeTitle.Name = "LblLoggingTimeTitle"
        '
        'DgvMeasureData
        '
        resources.ApplyResources(Me.DgvMeasureData, "DgvMeasureData")
        Me.DgvMeasureData.AllowUserToAddRows = False
        Me.DgvMeasureData.AllowUserToDeleteRows = False
        Me.DgvMeasureData.AllowUserToResizeColumns = False
        Me.DgvMeasureData.AllowUserToResizeRows = False
        Me.DgvMeasureData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvMeasureData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DgvMeasureData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvMeasureData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.SampleTime, Me.colCellTemp, Me.colCellAw, Me.colTemp, Me.colHumi})
        Me.DgvMeasureData.MultiSelect = False
        Me.DgvMeasureData.Name = "DgvMeasureData"
        Me.DgvMeasureData.ReadOnly = True
        Me.DgvMeasureData.RowHeadersVisible = False
        Me.DgvMeasureData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvMeasureData.RowTemplate.Height = 21
        Me.DgvMeasureData.RowTemplate.ReadOnly = True
        Me.DgvMeasureData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvMeasureData.TabStop = False
        '
        'GrpSample
        '
        resources.ApplyResources(Me.GrpSample, "GrpSample")
        Me.GrpSample.Controls.Add(Me.BtnSaveCsvFile)
        Me.GrpSample.Controls.Add(Me.LblPrgressTitle)
        Me.GrpSample.Controls.Add(Me.DgvMeasureData)
        Me.GrpSample.Controls.Add(Me.PrgSampleTime)
        Me.GrpSample.Controls.Add(Me.LblMessage)
        Me.GrpSample.Controls.Add(Me.LblLoggingTimeTitle)
        Me.GrpSample.Controls.Add(Me.UdMeasureTime)
        Me.GrpSample.Controls.Add(Me.LblMeasureTimeTitle)
        Me.GrpSample.Controls.Add(Me.UdLoggingTime)
        Me.GrpSample.Controls.Add(Me.LblLoggingTimeUnit)
        Me.GrpSample.Controls.Add(Me.LblMeasureTimeUnit)
        Me.GrpSample.Name = "GrpSample"
        Me.GrpSample.TabStop = False
        '
        'BtnSaveCsvFile
        '
        resources.ApplyResources(Me.BtnSaveCsvFile, "BtnSaveCsvFile")
        Me.BtnSaveCsvFile.Name = "BtnSaveCsvFile"
        Me.BtnSaveCsvFile.UseVisualStyleBackColor = True
        '
        'LblPrgressTitle
        '
        resources.ApplyResources(Me.LblPrgressTitle, "LblPrgressTitle")
        Me.LblPrgressTitle.Name = "LblPrgressTitle"
        '
        'PrgSampleTime
        '
        resources.ApplyResources(Me.PrgSampleTime, "PrgSampleTime")
        Me.PrgSampleTime.Name = "PrgSampleTime"
        '
        'LblMessage
        '
        resources.ApplyResources(Me.LblMessage, "LblMessage")
        Me.LblMessage.ForeColor = System.Drawing.Color.Red
        Me.LblMessage.Name = "LblMessage"
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'TmrSampleInterval
        '
        Me.TmrSampleInterval.Interval = 1000
        '
        'GrpResult
        '
        resources.ApplyResources(Me.GrpResult, "GrpResult")
        Me.GrpResult.Controls.Add(Me.LblResponseTimeAdjUnit)
        Me.GrpResult.Controls.Add(Me.BtnSaveCell)
        Me.GrpResult.Controls.Add(Me.LblResponseTimeAdjValue)
        Me.GrpResult.Controls.Add(Me.LblResponseTimeAdjTitle)
        Me.GrpResult.Controls.Add(Me.LblResponseTimeTitle)
        Me.GrpResult.Controls.Add(Me.LblResponseTimeUnit)
        Me.GrpResult.Controls.Add(Me.LblMeasureTimeValue)
        Me.GrpResult.Controls.Add(Me.Lbl5minUnit)
        Me.GrpResult.Controls.Add(Me.LblMeasure5minValue)
        Me.GrpResult.Controls.Add(Me.Lbl5minTitle)
        Me.GrpResult.Name = "GrpResult"
        Me.GrpResult.TabStop = False
        '
        'LblResponseTimeAdjUnit
        '
        resources.ApplyResources(Me.LblResponseTimeAdjUnit, "LblResponseTimeAdjUnit")
        Me.LblResponseTimeAdjUnit.Name = "LblResponseTimeAdjUnit"
        '
        'BtnSaveCell
        '
        resources.ApplyResources(Me.BtnSaveCell, "BtnSaveCell")
        Me.BtnSaveCell.Name = "BtnSaveCell"
        Me.BtnSaveCell.UseVisualStyleBackColor = True
        '
        'LblResponseTimeAdjValue
        '
        resources.ApplyResources(Me.LblResponseTimeAdjValue, "LblResponseTimeAdjValue")
        Me.LblResponseTimeAdjValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblResponseTimeAdjValue.Name = "LblResponseTimeAdjValue"
        '
        'LblResponseTimeAdjTitle
        '
        resources.ApplyResources(Me.LblResponseTimeAdjTitle, "LblResponseTimeAdjTitle")
        Me.LblResponseTimeAdjTitle.Name = "LblResponseTimeAdjTitle"
        '
        'LblResponseTimeTitle
        '
        resources.ApplyResources(Me.LblResponseTimeTitle, "LblResponseTimeTitle")
        Me.LblResponseTimeTitle.Name = "LblResponseTimeTitle"
        '
        'LblResponseTimeUnit
        '
        resources.ApplyResources(Me.LblResponseTimeUnit, "LblResponseTimeUnit")
        Me.LblResponseTimeUnit.Name = "LblResponseTimeUnit"
        '
        'LblMeasureTimeValue
        '
        resources.ApplyResources(Me.LblMeasureTimeValue, "LblMeasureTimeValue")
        Me.LblMeasureTimeValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasureTimeValue.Name = "LblMeasureTimeValue"
        '
        'Lbl5minUnit
        '
        resources.ApplyResources(Me.Lbl5minUnit, "Lbl5minUnit")
        Me.Lbl5minUnit.Name = "Lbl5minUnit"
        '
        'LblMeasure5minValue
        '
        resources.ApplyResources(Me.LblMeasure5minValue, "LblMeasure5minValue")
        Me.LblMeasure5minValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasure5minValue.Name = "LblMeasure5minValue"
        '
        'Lbl5minTitle
        '
        resources.ApplyResources(Me.Lbl5minTitle, "Lbl5minTitle")
        Me.Lbl5minTitle.Name = "Lbl5minTitle"
        '
        'DlgFileSave
        '
        resources.ApplyResources(Me.DlgFileSave, "DlgFileSave")
        '
        'TmrProcess
        '
        Me.TmrProcess.Interval = 500
        '
        'GrpMeasure
        '
        resources.ApplyResources(Me.GrpMeasure, "GrpMeasure")
        Me.GrpMeasure.Controls.Add(Me.LblCellTempUnit)
        Me.GrpMeasure.Controls.Add(Me.LblAwUnit)
        Me.GrpMeasure.Controls.Add(Me.LblCellTemp)
        Me.GrpMeasure.Controls.Add(Me.LblAw)
        Me.GrpMeasure.Controls.Add(Me.LblCellTempTitle)
        Me.GrpMeasure.Controls.Add(Me.LblAwTitle)
        Me.GrpMeasure.Name = "GrpMeasure"
        Me.GrpMeasure.TabStop = False
        '
        'LblCellTempUnit
        '
        resources.ApplyResources(Me.LblCellTempUnit, "LblCellTempUnit")
        Me.LblCellTempUnit.Name = "LblCellTempUnit"
        '
        'LblAwUnit
        '
        resources.ApplyResources(Me.LblAwUnit, "LblAwUnit")
        Me.LblAwUnit.Name = "LblAwUnit"
        '
        'LblCellTemp
        '
        resources.ApplyResources(Me.LblCellTemp, "LblCellTemp")
        Me.LblCellTemp.Name = "LblCellTemp"
        '
        'LblAw
        '
        resources.ApplyResources(Me.LblAw, "LblAw")
        Me.LblAw.Name = "LblAw"
        '
        'LblCellTempTitle
        '
        resources.ApplyResources(Me.LblCellTempTitle, "LblCellTempTitle")
        Me.LblCellTempTitle.Name = "LblCellTempTitle"
        '
        'LblAwTitle
        '
        resources.ApplyResources(Me.LblAwTitle, "LblAwTitle")
        Me.LblAwTitle.Name = "LblAwTitle"
        '
        'GrpCellType
        '
        resources.ApplyResources(Me.GrpCellType, "GrpCellType")
        Me.GrpCellType.Controls.Add(Me.OptCellType_AD)
        Me.GrpCellType.Controls.Add(Me.OptCellType_SHT3x)
        Me.GrpCellType.Name = "GrpCellType"
        Me.GrpCellType.TabStop = False
        '
        'OptCellType_AD
        '
        resources.ApplyResources(Me.OptCellType_AD, "OptCellType_AD")
        Me.OptCellType_AD.Name = "OptCellType_AD"
        Me.OptCellType_AD.TabStop = True
        Me.OptCellType_AD.UseVisualStyleBackColor = True
        '
        'OptCellType_SHT3x
        '
        resources.ApplyResources(Me.OptCellType_SHT3x, "OptCellType_SHT3x")
        Me.OptCellType_SHT3x.Name = "OptCellType_SHT3x"
        Me.OptCellType_SHT3x.TabStop = True
        Me.OptCellType_SHT3x.UseVisualStyleBackColor = True
        '
        'No
        '
        Me.No.DataPropertyName = "No"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = Nothing
        Me.No.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.No, "No")
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SampleTime
        '
        Me.SampleTime.DataPropertyName = "SampleTime"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SampleTime.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.SampleTime, "SampleTime")
        Me.SampleTime.Name = "SampleTime"
        Me.SampleTime.ReadOnly = True
        '
        'colCellTemp
        '
        Me.colCellTemp.DataPropertyName = "CellTemp"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "0.0"
        Me.colCellTemp.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.colCellTemp, "colCellTemp")
        Me.colCellTemp.Name = "colCellTemp"
        Me.colCellTemp.ReadOnly = True
        Me.colCellTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCellTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCellAw
        '
        Me.colCellAw.DataPropertyName = "CellAw"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "0.000"
        Me.colCellAw.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.colCellAw, "colCellAw")
        Me.colCellAw.Name = "colCellAw"
        Me.colCellAw.ReadOnly = True
        Me.colCellAw.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCellAw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colTemp
        '
        Me.colTemp.DataPropertyName = "Temp"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "0.0"
        Me.colTemp.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.colTemp, "colTemp")
        Me.colTemp.Name = "colTemp"
        Me.colTemp.ReadOnly = True
        Me.colTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHumi
        '
        Me.colHumi.DataPropertyName = "Humi"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "0.0"
        Me.colHumi.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.colHumi, "colHumi")
        Me.colHumi.Name = "colHumi"
        Me.colHumi.ReadOnly = True
        Me.colHumi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colHumi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmResponseTime
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpCellType)
        Me.Controls.Add(Me.GrpMeasure)
        Me.Controls.Add(Me.GrpResult)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.GrpSample)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmResponseTime"
        Me.ShowInTaskbar = False
        CType(Me.UdMeasureTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UdLoggingTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSample.ResumeLayout(False)
        Me.GrpSample.PerformLayout()
        Me.GrpResult.ResumeLayout(False)
        Me.GrpResult.PerformLayout()
        Me.GrpMeasure.ResumeLayout(False)
        Me.GrpMeasure.PerformLayout()
        Me.GrpCellType.ResumeLayout(False)
        Me.GrpCellType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UdMeasureTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents UdLoggingTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblMeasureTimeUnit As System.Windows.Forms.Label
    Friend WithEvents LblLoggingTimeUnit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureTimeTitle As System.Windows.Forms.Label
    Friend WithEvents LblLoggingTimeTitle As System.Windows.Forms.Label
    Friend WithEvents DgvMeasureData As System.Windows.Forms.DataGridView
    Friend WithEvents GrpSample As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TmrSampleInterval As System.Windows.Forms.Timer
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents GrpResult As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSaveCell As System.Windows.Forms.Button
    Friend WithEvents LblResponseTimeAdjUnit As System.Windows.Forms.Label
    Friend WithEvents LblResponseTimeAdjValue As System.Windows.Forms.Label
    Friend WithEvents LblResponseTimeAdjTitle As System.Windows.Forms.Label
    Friend WithEvents LblResponseTimeTitle As System.Windows.Forms.Label
    Friend WithEvents LblResponseTimeUnit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureTimeValue As System.Windows.Forms.Label
    Friend WithEvents Lbl5minUnit As System.Windows.Forms.Label
    Friend WithEvents LblMeasure5minValue As System.Windows.Forms.Label
    Friend WithEvents Lbl5minTitle As System.Windows.Forms.Label
    Friend WithEvents PrgSampleTime As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnSaveCsvFile As System.Windows.Forms.Button
    Friend WithEvents DlgFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TmrProcess As System.Windows.Forms.Timer
    Friend WithEvents LblPrgressTitle As System.Windows.Forms.Label
    Friend WithEvents GrpMeasure As System.Windows.Forms.GroupBox
    Friend WithEvents LblAwTitle As System.Windows.Forms.Label
    Friend WithEvents LblCellTempUnit As System.Windows.Forms.Label
    Friend WithEvents LblAwUnit As System.Windows.Forms.Label
    Friend WithEvents LblCellTemp As System.Windows.Forms.Label
    Friend WithEvents LblAw As System.Windows.Forms.Label
    Friend WithEvents LblCellTempTitle As System.Windows.Forms.Label
    Friend WithEvents GrpCellType As System.Windows.Forms.GroupBox
    Friend WithEvents OptCellType_AD As System.Windows.Forms.RadioButton
    Friend WithEvents OptCellType_SHT3x As System.Windows.Forms.RadioButton
    Friend WithEvents No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SampleTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCellTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCellAw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHumi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
