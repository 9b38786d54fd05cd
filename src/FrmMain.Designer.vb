<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrpInfo = New System.Windows.Forms.GroupBox()
        Me.PnlMessage = New System.Windows.Forms.Panel()
        Me.LblEraseMessage = New System.Windows.Forms.Label()
        Me.PnlProgress = New System.Windows.Forms.Panel()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.PrgDataGetCount = New System.Windows.Forms.ProgressBar()
        Me.LblDataGetCount = New System.Windows.Forms.Label()
        Me.LblJudgeTimeUnit = New System.Windows.Forms.Label()
        Me.LblJudgeRange = New System.Windows.Forms.Label()
        Me.LblJudgeTime = New System.Windows.Forms.Label()
        Me.LblJudgeRangeTitle = New System.Windows.Forms.Label()
        Me.LblJudgeTimeTitle = New System.Windows.Forms.Label()
        Me.LblJudgeTitle = New System.Windows.Forms.Label()
        Me.BtnSetClock = New System.Windows.Forms.Button()
        Me.LblClock = New System.Windows.Forms.Label()
        Me.LblClockTitle = New System.Windows.Forms.Label()
        Me.BtnLogErase = New System.Windows.Forms.Button()
        Me.BtnGetLogData = New System.Windows.Forms.Button()
        Me.BtnGetInfo = New System.Windows.Forms.Button()
        Me.LblLogFileCount = New System.Windows.Forms.Label()
        Me.LblLogFileCountTitle = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblFp1VersionTitle = New System.Windows.Forms.Label()
        Me.DgvLogFile = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMeasureDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAwValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblExitTitle = New System.Windows.Forms.Label()
        Me.LblUsbTitle = New System.Windows.Forms.Label()
        Me.TmrCommTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.LblVersionTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnCellManage = New System.Windows.Forms.Button()
        Me.BtnCal = New System.Windows.Forms.Button()
        Me.BtnFileManage = New System.Windows.Forms.Button()
        Me.BtnVersion = New System.Windows.Forms.Button()
        Me.BtnUSB = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.LblFileManageTitle = New System.Windows.Forms.Label()
        Me.LblCalTitle = New System.Windows.Forms.Label()
        Me.LblMakerSetupTitle = New System.Windows.Forms.Label()
        Me.PopupMenu_Cal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_AwCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ResponseTimeCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrpMeasureMode = New System.Windows.Forms.GroupBox()
        Me.UdJudgeRange = New System.Windows.Forms.NumericUpDown()
        Me.LblMeasureMode_JudgeRangeTitle = New System.Windows.Forms.Label()
        Me.BtnMeasureModeSet = New System.Windows.Forms.Button()
        Me.LblMeasureMode_LogIntervalUnit = New System.Windows.Forms.Label()
        Me.LblMeasureMode_JudgeTimeUnit = New System.Windows.Forms.Label()
        Me.UdLogInterval = New System.Windows.Forms.NumericUpDown()
        Me.UdJudgeTime = New System.Windows.Forms.NumericUpDown()
        Me.LblMeasureMode_LogIntervalTitle = New System.Windows.Forms.Label()
        Me.LblMeasureMode_JudgeTimeTitle = New System.Windows.Forms.Label()
        Me.OptMeasureMode_Stability = New System.Windows.Forms.RadioButton()
        Me.OptMeasureMode_Quick = New System.Windows.Forms.RadioButton()
        Me.LblCellManageTitle = New System.Windows.Forms.Label()
        Me.BtnMakerSetup = New System.Windows.Forms.Button()
        Me.MnuLanguage = New System.Windows.Forms.MenuStrip()
        Me.MnuLanguage_Language = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLanguage_Japanese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLanguage_English = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrpAwDispDigit = New System.Windows.Forms.GroupBox()
        Me.BtnSetDispDigit = New System.Windows.Forms.Button()
        Me.Opt3Digit = New System.Windows.Forms.RadioButton()
        Me.Opt2Digit = New System.Windows.Forms.RadioButton()
        Me.TmrTick = New System.Windows.Forms.Timer(Me.components)
        Me.GrpInfo.SuspendLayout()
        Me.PnlMessage.SuspendLayout()
        Me.PnlProgress.SuspendLayout()
        CType(Me.DgvLogFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupMenu_Cal.SuspendLayout()
        Me.GrpMeasureMode.SuspendLayout()
        CType(Me.UdJudgeRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UdLogInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UdJudgeTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuLanguage.SuspendLayout()
        Me.GrpAwDispDigit.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpInfo
        '
        resources.ApplyResources(Me.GrpInfo, "GrpInfo")
        Me.GrpInfo.Controls.Add(Me.PnlMessage)
        Me.GrpInfo.Controls.Add(Me.PnlProgress)
        Me.GrpInfo.Controls.Add(Me.LblJudgeTimeUnit)
        Me.GrpInfo.Controls.Add(Me.LblJudgeRange)
        Me.GrpInfo.Controls.Add(Me.LblJudgeTime)
        Me.GrpInfo.Controls.Add(Me.LblJudgeRangeTitle)
        Me.GrpInfo.Controls.Add(Me.LblJudgeTimeTitle)
        Me.GrpInfo.Controls.Add(Me.LblJudgeTitle)
        Me.GrpInfo.Controls.Add(Me.BtnSetClock)
        Me.GrpInfo.Controls.Add(Me.LblClock)
        Me.GrpInfo.Controls.Add(Me.LblClockTitle)
        Me.GrpInfo.Controls.Add(Me.BtnLogErase)
        Me.GrpInfo.Controls.Add(Me.BtnGetLogData)
        Me.GrpInfo.Controls.Add(Me.BtnGetInfo)
        Me.GrpInfo.Controls.Add(Me.LblLogFileCount)
        Me.GrpInfo.Controls.Add(Me.LblLogFileCountTitle)
        Me.GrpInfo.Controls.Add(Me.LblVersion)
        Me.GrpInfo.Controls.Add(Me.LblFp1VersionTitle)
        Me.GrpInfo.Controls.Add(Me.DgvLogFile)
        Me.GrpInfo.Name = "GrpInfo"
        Me.GrpInfo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GrpInfo, resources.GetString("GrpInfo.ToolTip"))
        '
        'PnlMessage
        '
        resources.ApplyResources(Me.PnlMessage, "PnlMessage")
        Me.PnlMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMessage.Controls.Add(Me.LblEraseMessage)
        Me.PnlMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlMessage.Name = "PnlMessage"
        Me.ToolTip1.SetToolTip(Me.PnlMessage, resources.GetString("PnlMessage.ToolTip"))
        '
        'LblEraseMessage
        '
        resources.ApplyResources(Me.LblEraseMessage, "LblEraseMessage")
        Me.LblEraseMessage.Name = "LblEraseMessage"
        Me.ToolTip1.SetToolTip(Me.LblEraseMessage, resources.GetString("LblEraseMessage.ToolTip"))
        '
        'PnlProgress
        '
        resources.ApplyResources(Me.PnlProgress, "PnlProgress")
        Me.PnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlProgress.Controls.Add(Me.LblMessage)
        Me.PnlProgress.Controls.Add(Me.PrgDataGetCount)
        Me.PnlProgress.Controls.Add(Me.LblDataGetCount)
        Me.PnlProgress.Name = "PnlProgress"
        Me.ToolTip1.SetToolTip(Me.PnlProgress, resources.GetString("PnlProgress.ToolTip"))
        '
        'LblMessage
        '
        resources.ApplyResources(Me.LblMessage, "LblMessage")
        Me.LblMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMessage.Name = "LblMessage"
        Me.ToolTip1.SetToolTip(Me.LblMessage, resources.GetString("LblMessage.ToolTip"))
        '
        'PrgDataGetCount
        '
        resources.ApplyResources(Me.PrgDataGetCount, "PrgDataGetCount")
        Me.PrgDataGetCount.Name = "PrgDataGetCount"
        Me.ToolTip1.SetToolTip(Me.PrgDataGetCount, resources.GetString("PrgDataGetCount.ToolTip"))
        '
        'LblDataGetCount
        '
        resources.ApplyResources(Me.LblDataGetCount, "LblDataGetCount")
        Me.LblDataGetCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDataGetCount.Name = "LblDataGetCount"
        Me.ToolTip1.SetToolTip(Me.LblDataGetCount, resources.GetString("LblDataGetCount.ToolTip"))
        '
        'LblJudgeTimeUnit
        '
        resources.ApplyResources(Me.LblJudgeTimeUnit, "LblJudgeTimeUnit")
        Me.LblJudgeTimeUnit.Name = "LblJudgeTimeUnit"
        Me.ToolTip1.SetToolTip(Me.LblJudgeTimeUnit, resources.GetString("LblJudgeTimeUnit.ToolTip"))
        '
        'LblJudgeRange
        '
        resources.ApplyResources(Me.LblJudgeRange, "LblJudgeRange")
        Me.LblJudgeRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblJudgeRange.Name = "LblJudgeRange"
        Me.ToolTip1.SetToolTip(Me.LblJudgeRange, resources.GetString("LblJudgeRange.ToolTip"))
        '
        'LblJudgeTime
        '
        resources.ApplyResources(Me.LblJudgeTime, "LblJudgeTime")
        Me.LblJudgeTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblJudgeTime.Name = "LblJudgeTime"
        Me.ToolTip1.SetToolTip(Me.LblJudgeTime, resources.GetString("LblJudgeTime.ToolTip"))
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
        'LblJudgeTitle
        '
        resources.ApplyResources(Me.LblJudgeTitle, "LblJudgeTitle")
        Me.LblJudgeTitle.Name = "LblJudgeTitle"
        Me.ToolTip1.SetToolTip(Me.LblJudgeTitle, resources.GetString("LblJudgeTitle.ToolTip"))
        '
        'BtnSetClock
        '
        resources.ApplyResources(Me.BtnSetClock, "BtnSetClock")
        Me.BtnSetClock.Image = My.Resources.Resources.imgClock
        Me.BtnSetClock.Name = "BtnSetClock"
        Me.ToolTip1.SetToolTip(Me.BtnSetClock, resources.GetString("BtnSetClock.ToolTip"))
        Me.BtnSetClock.UseVisualStyleBackColor = True
        '
        'LblClock
        '
        resources.ApplyResources(Me.LblClock, "LblClock")
        Me.LblClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblClock.Name = "LblClock"
        Me.ToolTip1.SetToolTip(Me.LblClock, resources.GetString("LblClock.ToolTip"))
        '
        'LblClockTitle
        '
        resources.ApplyResources(Me.LblClockTitle, "LblClockTitle")
        Me.LblClockTitle.Name = "LblClockTitle"
        Me.ToolTip1.SetToolTip(Me.LblClockTitle, resources.GetString("LblClockTitle.ToolTip"))
        '
        'BtnLogErase
        '
        resources.ApplyResources(Me.BtnLogErase, "BtnLogErase")
        Me.BtnLogErase.Image = My.Resources.Resources.imgDelete
        Me.BtnLogErase.Name = "BtnLogErase"
        Me.ToolTip1.SetToolTip(Me.BtnLogErase, resources.GetString("BtnLogErase.ToolTip"))
        Me.BtnLogErase.UseVisualStyleBackColor = True
        '
        'BtnGetLogData
        '
        resources.ApplyResources(Me.BtnGetLogData, "BtnGetLogData")
        Me.BtnGetLogData.Image = My.Resources.Resources.imgStart
        Me.BtnGetLogData.Name = "BtnGetLogData"
        Me.ToolTip1.SetToolTip(Me.BtnGetLogData, resources.GetString("BtnGetLogData.ToolTip"))
        Me.BtnGetLogData.UseVisualStyleBackColor = True
        '
        'BtnGetInfo
        '
        resources.ApplyResources(Me.BtnGetInfo, "BtnGetInfo")
        Me.BtnGetInfo.Image = My.Resources.Resources.imgDownload
        Me.BtnGetInfo.Name = "BtnGetInfo"
        Me.ToolTip1.SetToolTip(Me.BtnGetInfo, resources.GetString("BtnGetInfo.ToolTip"))
        Me.BtnGetInfo.UseVisualStyleBackColor = True
        '
        'LblLogFileCount
        '
        resources.ApplyResources(Me.LblLogFileCount, "LblLogFileCount")
        Me.LblLogFileCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogFileCount.Name = "LblLogFileCount"
        Me.ToolTip1.SetToolTip(Me.LblLogFileCount, resources.GetString("LblLogFileCount.ToolTip"))
        '
        'LblLogFileCountTitle
        '
        resources.ApplyResources(Me.LblLogFileCountTitle, "LblLogFileCountTitle")
        Me.LblLogFileCountTitle.Name = "LblLogFileCountTitle"
        Me.ToolTip1.SetToolTip(Me.LblLogFileCountTitle, resources.GetString("LblLogFileCountTitle.ToolTip"))
        '
        'LblVersion
        '
        resources.ApplyResources(Me.LblVersion, "LblVersion")
        Me.LblVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVersion.Name = "LblVersion"
        Me.ToolTip1.SetToolTip(Me.LblVersion, resources.GetString("LblVersion.ToolTip"))
        '
        'LblFp1VersionTitle
        '
        resources.ApplyResources(Me.LblFp1VersionTitle, "LblFp1VersionTitle")
        Me.LblFp1VersionTitle.Name = "LblFp1VersionTitle"
        Me.ToolTip1.SetToolTip(Me.LblFp1VersionTitle, resources.GetString("LblFp1VersionTitle.ToolTip"))
        '
        'DgvLogFile
        '
        resources.ApplyResources(Me.DgvLogFile, "DgvLogFile")
        Me.DgvLogFile.AllowUserToAddRows = False
        Me.DgvLogFile.AllowUserToDeleteRows = False
        Me.DgvLogFile.AllowUserToResizeColumns = False
        Me.DgvLogFile.AllowUserToResizeRows = False
        Me.DgvLogFile.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLogFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLogFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLogFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColMeasureDateTime, Me.ColSerialNo, Me.ColAwValue})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvLogFile.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLogFile.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvLogFile.MultiSelect = False
        Me.DgvLogFile.Name = "DgvLogFile"
        Me.DgvLogFile.ReadOnly = True
        Me.DgvLogFile.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DgvLogFile.RowHeadersVisible = False
        Me.DgvLogFile.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvLogFile.RowTemplate.Height = 21
        Me.DgvLogFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.DgvLogFile, resources.GetString("DgvLogFile.ToolTip"))
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColNo.DataPropertyName = "No"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.Frozen = True
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.MaxInputLength = 3
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMeasureDateTime
        '
        Me.ColMeasureDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColMeasureDateTime.DataPropertyName = "MeasureDateTime"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColMeasureDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColMeasureDateTime.Frozen = True
        resources.ApplyResources(Me.ColMeasureDateTime, "ColMeasureDateTime")
        Me.ColMeasureDateTime.Name = "ColMeasureDateTime"
        Me.ColMeasureDateTime.ReadOnly = True
        Me.ColMeasureDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColMeasureDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSerialNo
        '
        Me.ColSerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSerialNo.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSerialNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColSerialNo.Frozen = True
        resources.ApplyResources(Me.ColSerialNo, "ColSerialNo")
        Me.ColSerialNo.Name = "ColSerialNo"
        Me.ColSerialNo.ReadOnly = True
        Me.ColSerialNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColSerialNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAwValue
        '
        Me.ColAwValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColAwValue.DataPropertyName = "AwValue"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColAwValue.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColAwValue.Frozen = True
        resources.ApplyResources(Me.ColAwValue, "ColAwValue")
        Me.ColAwValue.Name = "ColAwValue"
        Me.ColAwValue.ReadOnly = True
        Me.ColAwValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColAwValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LblExitTitle
        '
        resources.ApplyResources(Me.LblExitTitle, "LblExitTitle")
        Me.LblExitTitle.Name = "LblExitTitle"
        Me.ToolTip1.SetToolTip(Me.LblExitTitle, resources.GetString("LblExitTitle.ToolTip"))
        '
        'LblUsbTitle
        '
        resources.ApplyResources(Me.LblUsbTitle, "LblUsbTitle")
        Me.LblUsbTitle.Name = "LblUsbTitle"
        Me.ToolTip1.SetToolTip(Me.LblUsbTitle, resources.GetString("LblUsbTitle.ToolTip"))
        '
        'TmrCommTimeout
        '
        '
        'LblVersionTitle
        '
        resources.ApplyResources(Me.LblVersionTitle, "LblVersionTitle")
        Me.LblVersionTitle.Name = "LblVersionTitle"
        Me.ToolTip1.SetToolTip(Me.LblVersionTitle, resources.GetString("LblVersionTitle.ToolTip"))
        '
        'ToolTip1
        '
        '
        'BtnCellManage
        '
        resources.ApplyResources(Me.BtnCellManage, "BtnCellManage")
        Me.BtnCellManage.Image = My.Resources.Resources.imgCell
        Me.BtnCellManage.Name = "BtnCellManage"
        Me.ToolTip1.SetToolTip(Me.BtnCellManage, resources.GetString("BtnCellManage.ToolTip"))
        Me.BtnCellManage.UseVisualStyleBackColor = True
        '
        'BtnCal
        '
        resources.ApplyResources(Me.BtnCal, "BtnCal")
        Me.BtnCal.Image = My.Resources.Resources.imgCal
        Me.BtnCal.Name = "BtnCal"
        Me.ToolTip1.SetToolTip(Me.BtnCal, resources.GetString("BtnCal.ToolTip"))
        Me.BtnCal.UseVisualStyleBackColor = True
        '
        'BtnFileManage
        '
        resources.ApplyResources(Me.BtnFileManage, "BtnFileManage")
        Me.BtnFileManage.Image = My.Resources.Resources.imgDataManage
        Me.BtnFileManage.Name = "BtnFileManage"
        Me.ToolTip1.SetToolTip(Me.BtnFileManage, resources.GetString("BtnFileManage.ToolTip"))
        Me.BtnFileManage.UseVisualStyleBackColor = True
        '
        'BtnVersion
        '
        resources.ApplyResources(Me.BtnVersion, "BtnVersion")
        Me.BtnVersion.Image = My.Resources.Resources.imgVer
        Me.BtnVersion.Name = "BtnVersion"
        Me.ToolTip1.SetToolTip(Me.BtnVersion, resources.GetString("BtnVersion.ToolTip"))
        Me.BtnVersion.UseVisualStyleBackColor = True
        '
        'BtnUSB
        '
        resources.ApplyResources(Me.BtnUSB, "BtnUSB")
        Me.BtnUSB.Image = My.Resources.Resources.imgUSB
        Me.BtnUSB.Name = "BtnUSB"
        Me.ToolTip1.SetToolTip(Me.BtnUSB, resources.GetString("BtnUSB.ToolTip"))
        Me.BtnUSB.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.Image = My.Resources.Resources.imgExit
        Me.BtnExit.Name = "BtnExit"
        Me.ToolTip1.SetToolTip(Me.BtnExit, resources.GetString("BtnExit.ToolTip"))
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'LblFileManageTitle
        '
        resources.ApplyResources(Me.LblFileManageTitle, "LblFileManageTitle")
        Me.LblFileManageTitle.Name = "LblFileManageTitle"
        Me.ToolTip1.SetToolTip(Me.LblFileManageTitle, resources.GetString("LblFileManageTitle.ToolTip"))
        '
        'LblCalTitle
        '
        resources.ApplyResources(Me.LblCalTitle, "LblCalTitle")
        Me.LblCalTitle.Name = "LblCalTitle"
        Me.ToolTip1.SetToolTip(Me.LblCalTitle, resources.GetString("LblCalTitle.ToolTip"))
        '
        'LblMakerSetupTitle
        '
        resources.ApplyResources(Me.LblMakerSetupTitle, "LblMakerSetupTitle")
        Me.LblMakerSetupTitle.Name = "LblMakerSetupTitle"
        Me.ToolTip1.SetToolTip(Me.LblMakerSetupTitle, resources.GetString("LblMakerSetupTitle.ToolTip"))
        '
        'PopupMenu_Cal
        '
        resources.ApplyResources(Me.PopupMenu_Cal, "PopupMenu_Cal")
        Me.PopupMenu_Cal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_AwCal, Me.ToolStripMenuItem_ResponseTimeCal})
        Me.PopupMenu_Cal.Name = "PopupMenu_Cal"
        Me.ToolTip1.SetToolTip(Me.PopupMenu_Cal, resources.GetString("PopupMenu_Cal.ToolTip"))
        '
        'ToolStripMenuItem_AwCal
        '
        resources.ApplyResources(Me.ToolStripMenuItem_AwCal, "ToolStripMenuItem_AwCal")
        Me.ToolStripMenuItem_AwCal.Name = "ToolStripMenuItem_AwCal"
        '
        'ToolStripMenuItem_ResponseTimeCal
        '
        resources.ApplyResources(Me.ToolStripMenuItem_ResponseTimeCal, "ToolStripMenuItem_ResponseTimeCal")
        Me.ToolStripMenuItem_ResponseTimeCal.Name = "ToolStripMenuItem_ResponseTimeCal"
        '
        'GrpMeasureMode
        '
        resources.ApplyResources(Me.GrpMeasureMode, "GrpMeasureMode")
        Me.GrpMeasureMode.Controls.Add(Me.UdJudgeRange)
        Me.GrpMeasureMode.Controls.Add(Me.LblMeasureMode_JudgeRangeTitle)
        Me.GrpMeasureMode.Controls.Add(Me.BtnMeasureModeSet)
        Me.GrpMeasureMode.Controls.Add(Me.LblMeasureMode_LogIntervalUnit)
        Me.GrpMeasureMode.Controls.Add(Me.LblMeasureMode_JudgeTimeUnit)
        Me.GrpMeasureMode.Controls.Add(Me.UdLogInterval)
        Me.GrpMeasureMode.Controls.Add(Me.UdJudgeTime)
        Me.GrpMeasureMode.Controls.Add(Me.LblMeasureMode_LogIntervalTitle)
        Me.GrpMeasureMode.Controls.Add(Me.LblMeasureMode_JudgeTimeTitle)
        Me.GrpMeasureMode.Controls.Add(Me.OptMeasureMode_Stability)
        Me.GrpMeasureMode.Controls.Add(Me.OptMeasureMode_Quick)
        Me.GrpMeasureMode.Name = "GrpMeasureMode"
        Me.GrpMeasureMode.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GrpMeasureMode, resources.GetString("GrpMeasureMode.ToolTip"))
        '
        'UdJudgeRange
        '
        resources.ApplyResources(Me.UdJudgeRange, "UdJudgeRange")
        Me.UdJudgeRange.DecimalPlaces = 4
        Me.UdJudgeRange.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.UdJudgeRange.Maximum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.UdJudgeRange.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.UdJudgeRange.Name = "UdJudgeRange"
        Me.ToolTip1.SetToolTip(Me.UdJudgeRange, resources.GetString("UdJudgeRange.ToolTip"))
        Me.UdJudgeRange.Value = New Decimal(New Integer() {2, 0, 0, 196608})
        '
        'LblMeasureMode_JudgeRangeTitle
        '
        resources.ApplyResources(Me.LblMeasureMode_JudgeRangeTitle, "LblMeasureMode_JudgeRangeTitle")
        Me.LblMeasureMode_JudgeRangeTitle.Name = "LblMeasureMode_JudgeRangeTitle"
        Me.ToolTip1.SetToolTip(Me.LblMeasureMode_JudgeRangeTitle, resources.GetString("LblMeasureMode_JudgeRangeTitle.ToolTip"))
        '
        'BtnMeasureModeSet
        '
        resources.ApplyResources(Me.BtnMeasureModeSet, "BtnMeasureModeSet")
        Me.BtnMeasureModeSet.Name = "BtnMeasureModeSet"
        Me.ToolTip1.SetToolTip(Me.BtnMeasureModeSet, resources.GetString("BtnMeasureModeSet.ToolTip"))
        Me.BtnMeasureModeSet.UseVisualStyleBackColor = True
        '
        'LblMeasureMode_LogIntervalUnit
        '
        resources.ApplyResources(Me.LblMeasureMode_LogIntervalUnit, "LblMeasureMode_LogIntervalUnit")
        Me.LblMeasureMode_LogIntervalUnit.Name = "LblMeasureMode_LogIntervalUnit"
        Me.ToolTip1.SetToolTip(Me.LblMeasureMode_LogIntervalUnit, resources.GetString("LblMeasureMode_LogIntervalUnit.ToolTip"))
        '
        'LblMeasureMode_JudgeTimeUnit
        '
        resources.ApplyResources(Me.LblMeasureMode_JudgeTimeUnit, "LblMeasureMode_JudgeTimeUnit")
        Me.LblMeasureMode_JudgeTimeUnit.Name = "LblMeasureMode_JudgeTimeUnit"
        Me.ToolTip1.SetToolTip(Me.LblMeasureMode_JudgeTimeUnit, resources.GetString("LblMeasureMode_JudgeTimeUnit.ToolTip"))
        '
        'UdLogInterval
        '
        resources.ApplyResources(Me.UdLogInterval, "UdLogInterval")
        Me.UdLogInterval.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.UdLogInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdLogInterval.Name = "UdLogInterval"
        Me.ToolTip1.SetToolTip(Me.UdLogInterval, resources.GetString("UdLogInterval.ToolTip"))
        Me.UdLogInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UdJudgeTime
        '
        resources.ApplyResources(Me.UdJudgeTime, "UdJudgeTime")
        Me.UdJudgeTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UdJudgeTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdJudgeTime.Name = "UdJudgeTime"
        Me.ToolTip1.SetToolTip(Me.UdJudgeTime, resources.GetString("UdJudgeTime.ToolTip"))
        Me.UdJudgeTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LblMeasureMode_LogIntervalTitle
        '
        resources.ApplyResources(Me.LblMeasureMode_LogIntervalTitle, "LblMeasureMode_LogIntervalTitle")
        Me.LblMeasureMode_LogIntervalTitle.Name = "LblMeasureMode_LogIntervalTitle"
        Me.ToolTip1.SetToolTip(Me.LblMeasureMode_LogIntervalTitle, resources.GetString("LblMeasureMode_LogIntervalTitle.ToolTip"))
        '
        'LblMeasureMode_JudgeTimeTitle
        '
        resources.ApplyResources(Me.LblMeasureMode_JudgeTimeTitle, "LblMeasureMode_JudgeTimeTitle")
        Me.LblMeasureMode_JudgeTimeTitle.Name = "LblMeasureMode_JudgeTimeTitle"
        Me.ToolTip1.SetToolTip(Me.LblMeasureMode_JudgeTimeTitle, resources.GetString("LblMeasureMode_JudgeTimeTitle.ToolTip"))
        '
        'OptMeasureMode_Stability
        '
        resources.ApplyResources(Me.OptMeasureMode_Stability, "OptMeasureMode_Stability")
        Me.OptMeasureMode_Stability.Name = "OptMeasureMode_Stability"
        Me.OptMeasureMode_Stability.TabStop = True
        Me.ToolTip1.SetToolTip(Me.OptMeasureMode_Stability, resources.GetString("OptMeasureMode_Stability.ToolTip"))
        Me.OptMeasureMode_Stability.UseVisualStyleBackColor = True
        '
        'OptMeasureMode_Quick
        '
        resources.ApplyResources(Me.OptMeasureMode_Quick, "OptMeasureMode_Quick")
        Me.OptMeasureMode_Quick.Name = "OptMeasureMode_Quick"
        Me.OptMeasureMode_Quick.TabStop = True
        Me.ToolTip1.SetToolTip(Me.OptMeasureMode_Quick, resources.GetString("OptMeasureMode_Quick.ToolTip"))
        Me.OptMeasureMode_Quick.UseVisualStyleBackColor = True
        '
        'LblCellManageTitle
        '
        resources.ApplyResources(Me.LblCellManageTitle, "LblCellManageTitle")
        Me.LblCellManageTitle.Name = "LblCellManageTitle"
        Me.ToolTip1.SetToolTip(Me.LblCellManageTitle, resources.GetString("LblCellManageTitle.ToolTip"))
        '
        'BtnMakerSetup
        '
        resources.ApplyResources(Me.BtnMakerSetup, "BtnMakerSetup")
        Me.BtnMakerSetup.Image = My.Resources.Resources.imgCALRORIX
        Me.BtnMakerSetup.Name = "BtnMakerSetup"
        Me.ToolTip1.SetToolTip(Me.BtnMakerSetup, resources.GetString("BtnMakerSetup.ToolTip"))
        Me.BtnMakerSetup.UseVisualStyleBackColor = True
        '
        'MnuLanguage
        '
        resources.ApplyResources(Me.MnuLanguage, "MnuLanguage")
        Me.MnuLanguage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuLanguage_Language})
        Me.MnuLanguage.Name = "MnuLanguage"
        Me.ToolTip1.SetToolTip(Me.MnuLanguage, resources.GetString("MnuLanguage.ToolTip"))
        '
        'MnuLanguage_Language
        '
        resources.ApplyResources(Me.MnuLanguage_Language, "MnuLanguage_Language")
        Me.MnuLanguage_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuLanguage_Japanese, Me.MnuLanguage_English})
        Me.MnuLanguage_Language.Name = "MnuLanguage_Language"
        '
        'MnuLanguage_Japanese
        '
        resources.ApplyResources(Me.MnuLanguage_Japanese, "MnuLanguage_Japanese")
        Me.MnuLanguage_Japanese.Checked = True
        Me.MnuLanguage_Japanese.CheckOnClick = True
        Me.MnuLanguage_Japanese.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuLanguage_Japanese.Name = "MnuLanguage_Japanese"
        '
        'MnuLanguage_English
        '
        resources.ApplyResources(Me.MnuLanguage_English, "MnuLanguage_English")
        Me.MnuLanguage_English.Name = "MnuLanguage_English"
        '
        'GrpAwDispDigit
        '
        resources.ApplyResources(Me.GrpAwDispDigit, "GrpAwDispDigit")
        Me.GrpAwDispDigit.Controls.Add(Me.BtnSetDispDigit)
        Me.GrpAwDispDigit.Controls.Add(Me.Opt3Digit)
        Me.GrpAwDispDigit.Controls.Add(Me.Opt2Digit)
        Me.GrpAwDispDigit.Name = "GrpAwDispDigit"
        Me.GrpAwDispDigit.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GrpAwDispDigit, resources.GetString("GrpAwDispDigit.ToolTip"))
        '
        'BtnSetDispDigit
        '
        resources.ApplyResources(Me.BtnSetDispDigit, "BtnSetDispDigit")
        Me.BtnSetDispDigit.Name = "BtnSetDispDigit"
        Me.ToolTip1.SetToolTip(Me.BtnSetDispDigit, resources.GetString("BtnSetDispDigit.ToolTip"))
        Me.BtnSetDispDigit.UseVisualStyleBackColor = True
        '
        'Opt3Digit
        '
        resources.ApplyResources(Me.Opt3Digit, "Opt3Digit")
        Me.Opt3Digit.Name = "Opt3Digit"
        Me.Opt3Digit.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Opt3Digit, resources.GetString("Opt3Digit.ToolTip"))
        Me.Opt3Digit.UseVisualStyleBackColor = True
        '
        'Opt2Digit
        '
        resources.ApplyResources(Me.Opt2Digit, "Opt2Digit")
        Me.Opt2Digit.Name = "Opt2Digit"
        Me.Opt2Digit.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Opt2Digit, resources.GetString("Opt2Digit.ToolTip"))
        Me.Opt2Digit.UseVisualStyleBackColor = True
        '
        'TmrTick
        '
        Me.TmrTick.Interval = 500
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpAwDispDigit)
        Me.Controls.Add(Me.MnuLanguage)
        Me.Controls.Add(Me.LblCellManageTitle)
        Me.Controls.Add(Me.BtnCellManage)
        Me.Controls.Add(Me.GrpMeasureMode)
        Me.Controls.Add(Me.LblMakerSetupTitle)
        Me.Controls.Add(Me.BtnMakerSetup)
        Me.Controls.Add(Me.LblCalTitle)
        Me.Controls.Add(Me.BtnCal)
        Me.Controls.Add(Me.LblFileManageTitle)
        Me.Controls.Add(Me.BtnFileManage)
        Me.Controls.Add(Me.LblVersionTitle)
        Me.Controls.Add(Me.BtnVersion)
        Me.Controls.Add(Me.LblUsbTitle)
        Me.Controls.Add(Me.BtnUSB)
        Me.Controls.Add(Me.LblExitTitle)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GrpInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MnuLanguage
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMain"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GrpInfo.ResumeLayout(False)
        Me.GrpInfo.PerformLayout()
        Me.PnlMessage.ResumeLayout(False)
        Me.PnlProgress.ResumeLayout(False)
        CType(Me.DgvLogFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupMenu_Cal.ResumeLayout(False)
        Me.GrpMeasureMode.ResumeLayout(False)
        Me.GrpMeasureMode.PerformLayout()
        CType(Me.UdJudgeRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UdLogInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UdJudgeTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuLanguage.ResumeLayout(False)
        Me.MnuLanguage.PerformLayout()
        Me.GrpAwDispDigit.ResumeLayout(False)
        Me.GrpAwDispDigit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents LblExitTitle As System.Windows.Forms.Label
    Friend WithEvents BtnUSB As System.Windows.Forms.Button
    Friend WithEvents LblUsbTitle As System.Windows.Forms.Label
    Friend WithEvents TmrCommTimeout As System.Windows.Forms.Timer
    Friend WithEvents BtnVersion As System.Windows.Forms.Button
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblFp1VersionTitle As System.Windows.Forms.Label
    Friend WithEvents LblVersionTitle As System.Windows.Forms.Label
    Friend WithEvents LblLogFileCount As System.Windows.Forms.Label
    Friend WithEvents LblLogFileCountTitle As System.Windows.Forms.Label
    Friend WithEvents BtnGetLogData As System.Windows.Forms.Button
    Friend WithEvents BtnGetInfo As System.Windows.Forms.Button
    Friend WithEvents BtnLogErase As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnFileManage As System.Windows.Forms.Button
    Friend WithEvents LblFileManageTitle As System.Windows.Forms.Label
    Friend WithEvents PnlProgress As System.Windows.Forms.Panel
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents LblDataGetCount As System.Windows.Forms.Label
    Friend WithEvents PrgDataGetCount As System.Windows.Forms.ProgressBar
    Friend WithEvents TmrTick As System.Windows.Forms.Timer
    Friend WithEvents PnlMessage As System.Windows.Forms.Panel
    Friend WithEvents LblEraseMessage As System.Windows.Forms.Label
    Friend WithEvents BtnSetClock As System.Windows.Forms.Button
    Friend WithEvents LblClock As System.Windows.Forms.Label
    Friend WithEvents LblClockTitle As System.Windows.Forms.Label
    Friend WithEvents BtnCal As System.Windows.Forms.Button
    Friend WithEvents LblCalTitle As System.Windows.Forms.Label
    Friend WithEvents LblJudgeRange As System.Windows.Forms.Label
    Friend WithEvents LblJudgeTime As System.Windows.Forms.Label
    Friend WithEvents LblJudgeRangeTitle As System.Windows.Forms.Label
    Friend WithEvents LblJudgeTimeTitle As System.Windows.Forms.Label
    Friend WithEvents BtnMakerSetup As System.Windows.Forms.Button
    Friend WithEvents LblMakerSetupTitle As System.Windows.Forms.Label
    Friend WithEvents PopupMenu_Cal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_AwCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_ResponseTimeCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrpMeasureMode As System.Windows.Forms.GroupBox
    Friend WithEvents BtnMeasureModeSet As System.Windows.Forms.Button
    Friend WithEvents LblMeasureMode_LogIntervalUnit As System.Windows.Forms.Label
    Friend WithEvents UdLogInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblMeasureMode_LogIntervalTitle As System.Windows.Forms.Label
    Friend WithEvents OptMeasureMode_Stability As System.Windows.Forms.RadioButton
    Friend WithEvents OptMeasureMode_Quick As System.Windows.Forms.RadioButton
    Friend WithEvents LblCellManageTitle As Label
    Friend WithEvents BtnCellManage As Button
    Friend WithEvents LblMeasureMode_JudgeTimeUnit As Label
    Friend WithEvents UdJudgeTime As NumericUpDown
    Friend WithEvents LblMeasureMode_JudgeTimeTitle As Label
    Friend WithEvents UdJudgeRange As NumericUpDown
    Friend WithEvents LblMeasureMode_JudgeRangeTitle As Label
    Friend WithEvents LblJudgeTimeUnit As Label
    Friend WithEvents LblJudgeTitle As Label
    Friend WithEvents MnuLanguage As MenuStrip
    Friend WithEvents MnuLanguage_Language As ToolStripMenuItem
    Friend WithEvents MnuLanguage_Japanese As ToolStripMenuItem
    Friend WithEvents MnuLanguage_English As ToolStripMenuItem
    Friend WithEvents DgvLogFile As DataGridView
    Friend WithEvents GrpAwDispDigit As GroupBox
    Friend WithEvents BtnSetDispDigit As Button
    Friend WithEvents Opt3Digit As RadioButton
    Friend WithEvents Opt2Digit As RadioButton
    Friend WithEvents ColNo As DataGridViewTextBoxColumn
    Friend WithEvents ColMeasureDateTime As DataGridViewTextBoxColumn
    Friend WithEvents ColSerialNo As DataGridViewTextBoxColumn
    Friend WithEvents ColAwValue As DataGridViewTextBoxColumn
End Class
