<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCal_Aw
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCal_Aw))
        Me.LblMessage = New System.Windows.Forms.Label
        Me.GrpCoefs = New System.Windows.Forms.GroupBox
        Me.BtnCal = New System.Windows.Forms.Button
        Me.BtnFileSave = New System.Windows.Forms.Button
        Me.LblResultTitle = New System.Windows.Forms.Label
        Me.TxtResult = New System.Windows.Forms.TextBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.TmrSampleInterval = New System.Windows.Forms.Timer(Me.components)
        Me.TmrMeasure = New System.Windows.Forms.Timer(Me.components)
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog
        Me.GrpInfo = New System.Windows.Forms.GroupBox
        Me.UdSerialNo = New CustomControl
        Me.LblSerialNoTitle = New System.Windows.Forms.Label
        Me.TxtComment = New System.Windows.Forms.TextBox
        Me.LblMemoTitle = New System.Windows.Forms.Label
        Me.LblOperatorNameTitle = New System.Windows.Forms.Label
        Me.LblDateTitle = New System.Windows.Forms.Label
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.CboOperatorName = New System.Windows.Forms.ComboBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GrpSample = New System.Windows.Forms.GroupBox
        Me.GrpStabilityModeCondition = New System.Windows.Forms.GroupBox
        Me.LblJudgeRange = New System.Windows.Forms.Label
        Me.LblJudgeTimeUnit = New System.Windows.Forms.Label
        Me.LblJudgeTime = New System.Windows.Forms.Label
        Me.LblMeasureMode_JudgeRangeTitle = New System.Windows.Forms.Label
        Me.LblMeasureMode_JudgeTimeTitle = New System.Windows.Forms.Label
        Me.OptStabilityTime = New System.Windows.Forms.RadioButton
        Me.OptSampleTime = New System.Windows.Forms.RadioButton
        Me.GrpModeSelect = New System.Windows.Forms.GroupBox
        Me.OptCalMode_Stability = New System.Windows.Forms.RadioButton
        Me.OptCalMode_Quick = New System.Windows.Forms.RadioButton
        Me.LblStdAwInputTitle = New System.Windows.Forms.Label
        Me.PrgSampleTime = New System.Windows.Forms.ProgressBar
        Me.LblSampleMessage = New System.Windows.Forms.Label
        Me.PnlSample = New System.Windows.Forms.Panel
        Me.GrpSampleSet = New System.Windows.Forms.GroupBox
        Me.CboLineType = New System.Windows.Forms.ComboBox
        Me.LblLineTypeTitle = New System.Windows.Forms.Label
        Me.LblSampleTimeTitle = New System.Windows.Forms.Label
        Me.LblSampleTimeUnit = New System.Windows.Forms.Label
        Me.UdSampleTime = New System.Windows.Forms.NumericUpDown
        Me.LblPointTitle = New System.Windows.Forms.Label
        Me.LblMeasureAwTitle = New System.Windows.Forms.Label
        Me.BtnStartStop = New System.Windows.Forms.Button
        Me.BtnGetCellData = New System.Windows.Forms.Button
        Me.GrpCoefs.SuspendLayout()
        Me.GrpInfo.SuspendLayout()
        CType(Me.UdSerialNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSample.SuspendLayout()
        Me.GrpStabilityModeCondition.SuspendLayout()
        Me.GrpModeSelect.SuspendLayout()
        Me.GrpSampleSet.SuspendLayout()
        CType(Me.UdSampleTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMessage
        '
        resources.ApplyResources(Me.LblMessage, "LblMessage")
        Me.LblMessage.BackColor = System.Drawing.Color.Yellow
        Me.LblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMessage.Name = "LblMessage"
        '
        'GrpCoefs
        '
        resources.ApplyResources(Me.GrpCoefs, "GrpCoefs")
        Me.GrpCoefs.Controls.Add(Me.BtnCal)
        Me.GrpCoefs.Controls.Add(Me.BtnFileSave)
        Me.GrpCoefs.Controls.Add(Me.LblResultTitle)
        Me.GrpCoefs.Controls.Add(Me.TxtResult)
        Me.GrpCoefs.Name = "GrpCoefs"
        Me.GrpCoefs.TabStop = False
        '
        'BtnCal
        '
        resources.ApplyResources(Me.BtnCal, "BtnCal")
        Me.BtnCal.Name = "BtnCal"
        Me.BtnCal.UseVisualStyleBackColor = True
        '
        'BtnFileSave
        '
        resources.ApplyResources(Me.BtnFileSave, "BtnFileSave")
        Me.BtnFileSave.Name = "BtnFileSave"
        '
        'LblResultTitle
        '
        resources.ApplyResources(Me.LblResultTitle, "LblResultTitle")
        Me.LblResultTitle.Name = "LblResultTitle"
        '
        'TxtResult
        '
        resources.ApplyResources(Me.TxtResult, "TxtResult")
        Me.TxtResult.BackColor = System.Drawing.Color.White
        Me.TxtResult.Name = "TxtResult"
        Me.TxtResult.ReadOnly = True
        Me.TxtResult.TabStop = False
        '
        'BtnOK
        '
        resources.ApplyResources(Me.BtnOK, "BtnOK")
        Me.BtnOK.Name = "BtnOK"
        '
        'DlgFileSave
        '
        resources.ApplyResources(Me.DlgFileSave, "DlgFileSave")
        '
        'GrpInfo
        '
        resources.ApplyResources(Me.GrpInfo, "GrpInfo")
        Me.GrpInfo.Controls.Add(Me.UdSerialNo)
        Me.GrpInfo.Controls.Add(Me.LblSerialNoTitle)
        Me.GrpInfo.Controls.Add(Me.TxtComment)
        Me.GrpInfo.Controls.Add(Me.LblMemoTitle)
        Me.GrpInfo.Controls.Add(Me.LblOperatorNameTitle)
        Me.GrpInfo.Controls.Add(Me.LblDateTitle)
        Me.GrpInfo.Controls.Add(Me.DateTimePicker)
        Me.GrpInfo.Controls.Add(Me.CboOperatorName)
        Me.GrpInfo.Name = "GrpInfo"
        Me.GrpInfo.TabStop = False
        '
        'UdSerialNo
        '
        resources.ApplyResources(Me.UdSerialNo, "UdSerialNo")
        Me.UdSerialNo.Length = 6
        Me.UdSerialNo.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UdSerialNo.Name = "UdSerialNo"
        '
        'LblSerialNoTitle
        '
        resources.ApplyResources(Me.LblSerialNoTitle, "LblSerialNoTitle")
        Me.LblSerialNoTitle.Name = "LblSerialNoTitle"
        '
        'TxtComment
        '
        resources.ApplyResources(Me.TxtComment, "TxtComment")
        Me.TxtComment.Name = "TxtComment"
        '
        'LblMemoTitle
        '
        resources.ApplyResources(Me.LblMemoTitle, "LblMemoTitle")
        Me.LblMemoTitle.Name = "LblMemoTitle"
        '
        'LblOperatorNameTitle
        '
        resources.ApplyResources(Me.LblOperatorNameTitle, "LblOperatorNameTitle")
        Me.LblOperatorNameTitle.Name = "LblOperatorNameTitle"
        '
        'LblDateTitle
        '
        resources.ApplyResources(Me.LblDateTitle, "LblDateTitle")
        Me.LblDateTitle.Name = "LblDateTitle"
        '
        'DateTimePicker
        '
        resources.ApplyResources(Me.DateTimePicker, "DateTimePicker")
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker.Name = "DateTimePicker"
        '
        'CboOperatorName
        '
        resources.ApplyResources(Me.CboOperatorName, "CboOperatorName")
        Me.CboOperatorName.Name = "CboOperatorName"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        '
        'GrpSample
        '
        resources.ApplyResources(Me.GrpSample, "GrpSample")
        Me.GrpSample.Controls.Add(Me.GrpStabilityModeCondition)
        Me.GrpSample.Controls.Add(Me.GrpModeSelect)
        Me.GrpSample.Controls.Add(Me.LblStdAwInputTitle)
        Me.GrpSample.Controls.Add(Me.PrgSampleTime)
        Me.GrpSample.Controls.Add(Me.LblSampleMessage)
        Me.GrpSample.Controls.Add(Me.PnlSample)
        Me.GrpSample.Controls.Add(Me.GrpSampleSet)
        Me.GrpSample.Controls.Add(Me.LblPointTitle)
        Me.GrpSample.Controls.Add(Me.LblMeasureAwTitle)
        Me.GrpSample.Controls.Add(Me.BtnStartStop)
        Me.GrpSample.Name = "GrpSample"
        Me.GrpSample.TabStop = False
        '
        'GrpStabilityModeCondition
        '
        resources.ApplyResources(Me.GrpStabilityModeCondition, "GrpStabilityModeCondition")
        Me.GrpStabilityModeCondition.Controls.Add(Me.LblJudgeRange)
        Me.GrpStabilityModeCondition.Controls.Add(Me.LblJudgeTimeUnit)
        Me.GrpStabilityModeCondition.Controls.Add(Me.LblJudgeTime)
        Me.GrpStabilityModeCondition.Controls.Add(Me.LblMeasureMode_JudgeRangeTitle)
        Me.GrpStabilityModeCondition.Controls.Add(Me.LblMeasureMode_JudgeTimeTitle)
        Me.GrpStabilityModeCondition.Controls.Add(Me.OptStabilityTime)
        Me.GrpStabilityModeCondition.Controls.Add(Me.OptSampleTime)
        Me.GrpStabilityModeCondition.Name = "GrpStabilityModeCondition"
        Me.GrpStabilityModeCondition.TabStop = False
        '
        'LblJudgeRange
        '
        resources.ApplyResources(Me.LblJudgeRange, "LblJudgeRange")
        Me.LblJudgeRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblJudgeRange.Name = "LblJudgeRange"
        '
        'LblJudgeTimeUnit
        '
        resources.ApplyResources(Me.LblJudgeTimeUnit, "LblJudgeTimeUnit")
        Me.LblJudgeTimeUnit.Name = "LblJudgeTimeUnit"
        '
        'LblJudgeTime
        '
        resources.ApplyResources(Me.LblJudgeTime, "LblJudgeTime")
        Me.LblJudgeTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblJudgeTime.Name = "LblJudgeTime"
        '
        'LblMeasureMode_JudgeRangeTitle
        '
        resources.ApplyResources(Me.LblMeasureMode_JudgeRangeTitle, "LblMeasureMode_JudgeRangeTitle")
        Me.LblMeasureMode_JudgeRangeTitle.Name = "LblMeasureMode_JudgeRangeTitle"
        '
        'LblMeasureMode_JudgeTimeTitle
        '
        resources.ApplyResources(Me.LblMeasureMode_JudgeTimeTitle, "LblMeasureMode_JudgeTimeTitle")
        Me.LblMeasureMode_JudgeTimeTitle.Name = "LblMeasureMode_JudgeTimeTitle"
        '
        'OptStabilityTime
        '
        resources.ApplyResources(Me.OptStabilityTime, "OptStabilityTime")
        Me.OptStabilityTime.Name = "OptStabilityTime"
        Me.OptStabilityTime.UseVisualStyleBackColor = True
        '
        'OptSampleTime
        '
        resources.ApplyResources(Me.OptSampleTime, "OptSampleTime")
        Me.OptSampleTime.Checked = True
        Me.OptSampleTime.Name = "OptSampleTime"
        Me.OptSampleTime.TabStop = True
        Me.OptSampleTime.UseVisualStyleBackColor = True
        '
        'GrpModeSelect
        '
        resources.ApplyResources(Me.GrpModeSelect, "GrpModeSelect")
        Me.GrpModeSelect.Controls.Add(Me.OptCalMode_Stability)
        Me.GrpModeSelect.Controls.Add(Me.OptCalMode_Quick)
        Me.GrpModeSelect.Name = "GrpModeSelect"
        Me.GrpModeSelect.TabStop = False
        '
        'OptCalMode_Stability
        '
        resources.ApplyResources(Me.OptCalMode_Stability, "OptCalMode_Stability")
        Me.OptCalMode_Stability.Name = "OptCalMode_Stability"
        Me.OptCalMode_Stability.TabStop = True
        Me.OptCalMode_Stability.UseVisualStyleBackColor = True
        '
        'OptCalMode_Quick
        '
        resources.ApplyResources(Me.OptCalMode_Quick, "OptCalMode_Quick")
        Me.OptCalMode_Quick.Checked = True
        Me.OptCalMode_Quick.Name = "OptCalMode_Quick"
        Me.OptCalMode_Quick.TabStop = True
        Me.OptCalMode_Quick.UseVisualStyleBackColor = True
        '
        'LblStdAwInputTitle
        '
        resources.ApplyResources(Me.LblStdAwInputTitle, "LblStdAwInputTitle")
        Me.LblStdAwInputTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStdAwInputTitle.Name = "LblStdAwInputTitle"
        '
        'PrgSampleTime
        '
        resources.ApplyResources(Me.PrgSampleTime, "PrgSampleTime")
        Me.PrgSampleTime.Name = "PrgSampleTime"
        '
        'LblSampleMessage
        '
        resources.ApplyResources(Me.LblSampleMessage, "LblSampleMessage")
        Me.LblSampleMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSampleMessage.Name = "LblSampleMessage"
        '
        'PnlSample
        '
        resources.ApplyResources(Me.PnlSample, "PnlSample")
        Me.PnlSample.Name = "PnlSample"
        '
        'GrpSampleSet
        '
        resources.ApplyResources(Me.GrpSampleSet, "GrpSampleSet")
        Me.GrpSampleSet.Controls.Add(Me.CboLineType)
        Me.GrpSampleSet.Controls.Add(Me.LblLineTypeTitle)
        Me.GrpSampleSet.Controls.Add(Me.LblSampleTimeTitle)
        Me.GrpSampleSet.Controls.Add(Me.LblSampleTimeUnit)
        Me.GrpSampleSet.Controls.Add(Me.UdSampleTime)
        Me.GrpSampleSet.Name = "GrpSampleSet"
        Me.GrpSampleSet.TabStop = False
        '
        'CboLineType
        '
        resources.ApplyResources(Me.CboLineType, "CboLineType")
        Me.CboLineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLineType.Name = "CboLineType"
        '
        'LblLineTypeTitle
        '
        resources.ApplyResources(Me.LblLineTypeTitle, "LblLineTypeTitle")
        Me.LblLineTypeTitle.Name = "LblLineTypeTitle"
        '
        'LblSampleTimeTitle
        '
        resources.ApplyResources(Me.LblSampleTimeTitle, "LblSampleTimeTitle")
        Me.LblSampleTimeTitle.Name = "LblSampleTimeTitle"
        '
        'LblSampleTimeUnit
        '
        resources.ApplyResources(Me.LblSampleTimeUnit, "LblSampleTimeUnit")
        Me.LblSampleTimeUnit.Name = "LblSampleTimeUnit"
        '
        'UdSampleTime
        '
        resources.ApplyResources(Me.UdSampleTime, "UdSampleTime")
        Me.UdSampleTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UdSampleTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdSampleTime.Name = "UdSampleTime"
        Me.UdSampleTime.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'LblPointTitle
        '
        resources.ApplyResources(Me.LblPointTitle, "LblPointTitle")
        Me.LblPointTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPointTitle.Name = "LblPointTitle"
        '
        'LblMeasureAwTitle
        '
        resources.ApplyResources(Me.LblMeasureAwTitle, "LblMeasureAwTitle")
        Me.LblMeasureAwTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasureAwTitle.Name = "LblMeasureAwTitle"
        '
        'BtnStartStop
        '
        resources.ApplyResources(Me.BtnStartStop, "BtnStartStop")
        Me.BtnStartStop.Name = "BtnStartStop"
        Me.BtnStartStop.UseVisualStyleBackColor = True
        '
        'BtnGetCellData
        '
        resources.ApplyResources(Me.BtnGetCellData, "BtnGetCellData")
        Me.BtnGetCellData.Name = "BtnGetCellData"
        Me.BtnGetCellData.UseVisualStyleBackColor = True
        '
        'FrmCal_Aw
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnGetCellData)
        Me.Controls.Add(Me.GrpSample)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GrpInfo)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GrpCoefs)
        Me.Controls.Add(Me.LblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmCal_Aw"
        Me.ShowInTaskbar = False
        Me.GrpCoefs.ResumeLayout(False)
        Me.GrpCoefs.PerformLayout()
        Me.GrpInfo.ResumeLayout(False)
        Me.GrpInfo.PerformLayout()
        CType(Me.UdSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSample.ResumeLayout(False)
        Me.GrpStabilityModeCondition.ResumeLayout(False)
        Me.GrpStabilityModeCondition.PerformLayout()
        Me.GrpModeSelect.ResumeLayout(False)
        Me.GrpModeSelect.PerformLayout()
        Me.GrpSampleSet.ResumeLayout(False)
        CType(Me.UdSampleTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents GrpCoefs As System.Windows.Forms.GroupBox
    Friend WithEvents LblResultTitle As System.Windows.Forms.Label
    Friend WithEvents TxtResult As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents TmrSampleInterval As System.Windows.Forms.Timer
    Friend WithEvents TmrMeasure As System.Windows.Forms.Timer
    Friend WithEvents GrpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TxtComment As System.Windows.Forms.TextBox
    Friend WithEvents LblMemoTitle As System.Windows.Forms.Label
    Friend WithEvents LblOperatorNameTitle As System.Windows.Forms.Label
    Friend WithEvents LblDateTitle As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboOperatorName As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblSerialNoTitle As System.Windows.Forms.Label
    Friend WithEvents UdSerialNo As CustomControl
    Friend WithEvents BtnFileSave As System.Windows.Forms.Button
    Friend WithEvents GrpSample As System.Windows.Forms.GroupBox
    Friend WithEvents GrpModeSelect As System.Windows.Forms.GroupBox
    Friend WithEvents OptCalMode_Stability As System.Windows.Forms.RadioButton
    Friend WithEvents OptCalMode_Quick As System.Windows.Forms.RadioButton
    Friend WithEvents LblStdAwInputTitle As System.Windows.Forms.Label
    Friend WithEvents PrgSampleTime As System.Windows.Forms.ProgressBar
    Friend WithEvents LblSampleMessage As System.Windows.Forms.Label
    Friend WithEvents PnlSample As System.Windows.Forms.Panel
    Friend WithEvents GrpSampleSet As System.Windows.Forms.GroupBox
    Friend WithEvents CboLineType As System.Windows.Forms.ComboBox
    Friend WithEvents LblLineTypeTitle As System.Windows.Forms.Label
    Friend WithEvents LblSampleTimeTitle As System.Windows.Forms.Label
    Friend WithEvents LblSampleTimeUnit As System.Windows.Forms.Label
    Friend WithEvents UdSampleTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblPointTitle As System.Windows.Forms.Label
    Friend WithEvents LblMeasureAwTitle As System.Windows.Forms.Label
    Friend WithEvents BtnStartStop As System.Windows.Forms.Button
    Friend WithEvents BtnCal As System.Windows.Forms.Button
    Friend WithEvents BtnGetCellData As System.Windows.Forms.Button
    Friend WithEvents GrpStabilityModeCondition As System.Windows.Forms.GroupBox
    Friend WithEvents OptStabilityTime As System.Windows.Forms.RadioButton
    Friend WithEvents OptSampleTime As System.Windows.Forms.RadioButton
    Friend WithEvents LblMeasureMode_JudgeRangeTitle As System.Windows.Forms.Label
    Friend WithEvents LblMeasureMode_JudgeTimeTitle As System.Windows.Forms.Label
    Friend WithEvents LblJudgeTime As System.Windows.Forms.Label
    Friend WithEvents LblJudgeTimeUnit As System.Windows.Forms.Label
    Friend WithEvents LblJudgeRange As System.Windows.Forms.Label
    Friend WithEvents DlgFileSave As System.Windows.Forms.SaveFileDialog
End Class
