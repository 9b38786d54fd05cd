Partial Class FrmMakerSetup
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMakerSetup))
        Me.GrpCalCoefsAlarm = New System.Windows.Forms.GroupBox()
        Me.BtnCalCoefsAlarmSet = New System.Windows.Forms.Button()
        Me.LblCalCoefsAlarmRangeTitle = New System.Windows.Forms.Label()
        Me.LblRange = New System.Windows.Forms.Label()
        Me.UdCalCoefsAlarm_Max = New System.Windows.Forms.NumericUpDown()
        Me.UdCalCoefsAlarm_Min = New System.Windows.Forms.NumericUpDown()
        Me.GrpCellTempMonitor = New System.Windows.Forms.GroupBox()
        Me.LblCellTempMonitorTitle = New System.Windows.Forms.Label()
        Me.BtnCellTempMonitorSet = New System.Windows.Forms.Button()
        Me.LblCellTempMonitorSign = New System.Windows.Forms.Label()
        Me.LblCellTempMonitorUnit = New System.Windows.Forms.Label()
        Me.UdCellTempMonitor = New System.Windows.Forms.NumericUpDown()
        Me.GrpAwAdjust = New System.Windows.Forms.GroupBox()
        Me.GrpAwAdjust_StabilityMode = New System.Windows.Forms.GroupBox()
        Me.BtnAdjValueCalc_StabilityMode = New System.Windows.Forms.Button()
        Me.TxtAwAdjust_StabilityMode_Adj6 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Adj5 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Adj4 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Adj3 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Adj2 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Adj1 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw6 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw5 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw4 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw3 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw2 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_StabilityMode_Aw1 = New System.Windows.Forms.TextBox()
        Me.LblAwAdjust_StabilityMode_Point6 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_Point5 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_Point4 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_Point3 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_Point2 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_Point1 = New System.Windows.Forms.Label()
        Me.BtnAwAdjust_StabilityModeSet = New System.Windows.Forms.Button()
        Me.LblAwAdjust_StabilityMode_LineTypeTitle = New System.Windows.Forms.Label()
        Me.CboAwAdjust_StabilityMode_LineType = New System.Windows.Forms.ComboBox()
        Me.LblAwAdjust_StabilityMode_AwTitle = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_PointTitle = New System.Windows.Forms.Label()
        Me.LblAwAdjust_StabilityMode_AdjTitle = New System.Windows.Forms.Label()
        Me.GrpAwAdjust_QuickMode = New System.Windows.Forms.GroupBox()
        Me.BtnAdjValueCalc_QuickMode = New System.Windows.Forms.Button()
        Me.TxtAwAdjust_QuickMode_Adj6 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Adj5 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Adj4 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Adj3 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Adj2 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Adj1 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw6 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw5 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw4 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw3 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw2 = New System.Windows.Forms.TextBox()
        Me.TxtAwAdjust_QuickMode_Aw1 = New System.Windows.Forms.TextBox()
        Me.LblAwAdjust_QuickMode_Point6 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_Point5 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_Point4 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_Point3 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_Point2 = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_Point1 = New System.Windows.Forms.Label()
        Me.BtnAwAdjust_QuickModeSet = New System.Windows.Forms.Button()
        Me.LblAwAdjust_QuickMode_LineTypeTitle = New System.Windows.Forms.Label()
        Me.CboAwAdjust_QuickMode_LineType = New System.Windows.Forms.ComboBox()
        Me.LblAwAdjust_QuickMode_AwTitle = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_PointTitle = New System.Windows.Forms.Label()
        Me.LblAwAdjust_QuickMode_AdjTitle = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.GrpCellManage = New System.Windows.Forms.GroupBox()
        Me.GrpCellCoefsStability = New System.Windows.Forms.GroupBox()
        Me.LblStabilityLineType = New System.Windows.Forms.Label()
        Me.LblStabilityLineTypeTitle = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_b5 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_b4 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_b3 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_b2 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_b1 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_a5 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_a4 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_a3 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_a2 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_a1 = New System.Windows.Forms.Label()
        Me.LblStabilityAw5 = New System.Windows.Forms.Label()
        Me.LblStabilityAw4 = New System.Windows.Forms.Label()
        Me.LblStabilityAw3 = New System.Windows.Forms.Label()
        Me.LblStabilityAw2 = New System.Windows.Forms.Label()
        Me.LblStabilityAw1 = New System.Windows.Forms.Label()
        Me.LblStabilityNoTitle = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_aTitle = New System.Windows.Forms.Label()
        Me.LblStabilityAwTitle = New System.Windows.Forms.Label()
        Me.LblStabilityNo1 = New System.Windows.Forms.Label()
        Me.LblStabilityNo2 = New System.Windows.Forms.Label()
        Me.LblStabilityCoefs_bTitle = New System.Windows.Forms.Label()
        Me.LblStabilityNo3 = New System.Windows.Forms.Label()
        Me.LblStabilityNo4 = New System.Windows.Forms.Label()
        Me.LblStabilityNo5 = New System.Windows.Forms.Label()
        Me.GrpCellCoefsQuick = New System.Windows.Forms.GroupBox()
        Me.LblQuickLineType = New System.Windows.Forms.Label()
        Me.LblQuickLineTypeTitle = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_b5 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_b4 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_b3 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_b2 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_b1 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_a5 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_a4 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_a3 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_a2 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_a1 = New System.Windows.Forms.Label()
        Me.LblQuickAw5 = New System.Windows.Forms.Label()
        Me.LblQuickAw4 = New System.Windows.Forms.Label()
        Me.LblQuickAw3 = New System.Windows.Forms.Label()
        Me.LblQuickAw2 = New System.Windows.Forms.Label()
        Me.LblQuickAw1 = New System.Windows.Forms.Label()
        Me.LblQuickNoTitle = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_aTitle = New System.Windows.Forms.Label()
        Me.LblQuickAwTitle = New System.Windows.Forms.Label()
        Me.LblQuickNo1 = New System.Windows.Forms.Label()
        Me.LblQuickNo2 = New System.Windows.Forms.Label()
        Me.LblQuickCoefs_bTitle = New System.Windows.Forms.Label()
        Me.LblQuickNo3 = New System.Windows.Forms.Label()
        Me.LblQuickNo4 = New System.Windows.Forms.Label()
        Me.LblQuickNo5 = New System.Windows.Forms.Label()
        Me.BtnFileSave = New System.Windows.Forms.Button()
        Me.BtnCellSave = New System.Windows.Forms.Button()
        Me.BtnCellLoad = New System.Windows.Forms.Button()
        Me.BtnFileLoad = New System.Windows.Forms.Button()
        Me.DlgFileLoad = New System.Windows.Forms.OpenFileDialog()
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.GrpCalCoefsAlarm.SuspendLayout
        CType(Me.UdCalCoefsAlarm_Max,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.UdCalCoefsAlarm_Min,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GrpCellTempMonitor.SuspendLayout
        CType(Me.UdCellTempMonitor,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GrpAwAdjust.SuspendLayout
        Me.GrpAwAdjust_StabilityMode.SuspendLayout
        Me.GrpAwAdjust_QuickMode.SuspendLayout
        Me.GrpCellManage.SuspendLayout
        Me.GrpCellCoefsStability.SuspendLayout
        Me.GrpCellCoefsQuick.SuspendLayout
        Me.SuspendLayout
        '
        'GrpCalCoefsAlarm
        '
        Me.GrpCalCoefsAlarm.Controls.Add(Me.BtnCalCoefsAlarmSet)
        Me.GrpCalCoefsAlarm.Controls.Add(Me.LblCalCoefsAlarmRangeTitle)
        Me.GrpCalCoefsAlarm.Controls.Add(Me.LblRange)
        Me.GrpCalCoefsAlarm.Controls.Add(Me.UdCalCoefsAlarm_Max)
        Me.GrpCalCoefsAlarm.Controls.Add(Me.UdCalCoefsAlarm_Min)
        resources.ApplyResources(Me.GrpCalCoefsAlarm, "GrpCalCoefsAlarm")
        Me.GrpCalCoefsAlarm.Name = "GrpCalCoefsAlarm"
        Me.GrpCalCoefsAlarm.TabStop = false
        '
        'BtnCalCoefsAlarmSet
        '
        resources.ApplyResources(Me.BtnCalCoefsAlarmSet, "BtnCalCoefsAlarmSet")
        Me.BtnCalCoefsAlarmSet.Name = "BtnCalCoefsAlarmSet"
        Me.BtnCalCoefsAlarmSet.UseVisualStyleBackColor = true
        '
        'LblCalCoefsAlarmRangeTitle
        '
        resources.ApplyResources(Me.LblCalCoefsAlarmRangeTitle, "LblCalCoefsAlarmRangeTitle")
        Me.LblCalCoefsAlarmRangeTitle.Name = "LblCalCoefsAlarmRangeTitle"
        '
        'LblRange
        '
        resources.ApplyResources(Me.LblRange, "LblRange")
        Me.LblRange.Name = "LblRange"
        '
        'UdCalCoefsAlarm_Max
        '
        Me.UdCalCoefsAlarm_Max.DecimalPlaces = 3
        Me.UdCalCoefsAlarm_Max.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.UdCalCoefsAlarm_Max, "UdCalCoefsAlarm_Max")
        Me.UdCalCoefsAlarm_Max.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.UdCalCoefsAlarm_Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdCalCoefsAlarm_Max.Name = "UdCalCoefsAlarm_Max"
        Me.UdCalCoefsAlarm_Max.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UdCalCoefsAlarm_Min
        '
        Me.UdCalCoefsAlarm_Min.DecimalPlaces = 3
        Me.UdCalCoefsAlarm_Min.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.UdCalCoefsAlarm_Min, "UdCalCoefsAlarm_Min")
        Me.UdCalCoefsAlarm_Min.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdCalCoefsAlarm_Min.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UdCalCoefsAlarm_Min.Name = "UdCalCoefsAlarm_Min"
        Me.UdCalCoefsAlarm_Min.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'GrpCellTempMonitor
        '
        Me.GrpCellTempMonitor.Controls.Add(Me.LblCellTempMonitorTitle)
        Me.GrpCellTempMonitor.Controls.Add(Me.BtnCellTempMonitorSet)
        Me.GrpCellTempMonitor.Controls.Add(Me.LblCellTempMonitorSign)
        Me.GrpCellTempMonitor.Controls.Add(Me.LblCellTempMonitorUnit)
        Me.GrpCellTempMonitor.Controls.Add(Me.UdCellTempMonitor)
        resources.ApplyResources(Me.GrpCellTempMonitor, "GrpCellTempMonitor")
        Me.GrpCellTempMonitor.Name = "GrpCellTempMonitor"
        Me.GrpCellTempMonitor.TabStop = false
        '
        'LblCellTempMonitorTitle
        '
        resources.ApplyResources(Me.LblCellTempMonitorTitle, "LblCellTempMonitorTitle")
        Me.LblCellTempMonitorTitle.Name = "LblCellTempMonitorTitle"
        '
        'BtnCellTempMonitorSet
        '
        resources.ApplyResources(Me.BtnCellTempMonitorSet, "BtnCellTempMonitorSet")
        Me.BtnCellTempMonitorSet.Name = "BtnCellTempMonitorSet"
        Me.BtnCellTempMonitorSet.UseVisualStyleBackColor = true
        '
        'LblCellTempMonitorSign
        '
        resources.ApplyResources(Me.LblCellTempMonitorSign, "LblCellTempMonitorSign")
        Me.LblCellTempMonitorSign.Name = "LblCellTempMonitorSign"
        '
        'LblCellTempMonitorUnit
        '
        resources.ApplyResources(Me.LblCellTempMonitorUnit, "LblCellTempMonitorUnit")
        Me.LblCellTempMonitorUnit.Name = "LblCellTempMonitorUnit"
        '
        'UdCellTempMonitor
        '
        Me.UdCellTempMonitor.DecimalPlaces = 1
        Me.UdCellTempMonitor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.UdCellTempMonitor, "UdCellTempMonitor")
        Me.UdCellTempMonitor.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UdCellTempMonitor.Name = "UdCellTempMonitor"
        '
        'GrpAwAdjust
        '
        Me.GrpAwAdjust.Controls.Add(Me.GrpAwAdjust_StabilityMode)
        Me.GrpAwAdjust.Controls.Add(Me.GrpAwAdjust_QuickMode)
        resources.ApplyResources(Me.GrpAwAdjust, "GrpAwAdjust")
        Me.GrpAwAdjust.Name = "GrpAwAdjust"
        Me.GrpAwAdjust.TabStop = false
        '
        'GrpAwAdjust_StabilityMode
        '
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.BtnAdjValueCalc_StabilityMode)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj6)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj5)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj4)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj3)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj2)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Adj1)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw6)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw5)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw4)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw3)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw2)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.TxtAwAdjust_StabilityMode_Aw1)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point6)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point5)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point4)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point3)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point2)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_Point1)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.BtnAwAdjust_StabilityModeSet)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_LineTypeTitle)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.CboAwAdjust_StabilityMode_LineType)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_AwTitle)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_PointTitle)
        Me.GrpAwAdjust_StabilityMode.Controls.Add(Me.LblAwAdjust_StabilityMode_AdjTitle)
        resources.ApplyResources(Me.GrpAwAdjust_StabilityMode, "GrpAwAdjust_StabilityMode")
        Me.GrpAwAdjust_StabilityMode.Name = "GrpAwAdjust_StabilityMode"
        Me.GrpAwAdjust_StabilityMode.TabStop = false
        '
        'BtnAdjValueCalc_StabilityMode
        '
        resources.ApplyResources(Me.BtnAdjValueCalc_StabilityMode, "BtnAdjValueCalc_StabilityMode")
        Me.BtnAdjValueCalc_StabilityMode.Name = "BtnAdjValueCalc_StabilityMode"
        Me.BtnAdjValueCalc_StabilityMode.UseVisualStyleBackColor = true
        '
        'TxtAwAdjust_StabilityMode_Adj6
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj6, "TxtAwAdjust_StabilityMode_Adj6")
        Me.TxtAwAdjust_StabilityMode_Adj6.Name = "TxtAwAdjust_StabilityMode_Adj6"
        '
        'TxtAwAdjust_StabilityMode_Adj5
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj5, "TxtAwAdjust_StabilityMode_Adj5")
        Me.TxtAwAdjust_StabilityMode_Adj5.Name = "TxtAwAdjust_StabilityMode_Adj5"
        '
        'TxtAwAdjust_StabilityMode_Adj4
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj4, "TxtAwAdjust_StabilityMode_Adj4")
        Me.TxtAwAdjust_StabilityMode_Adj4.Name = "TxtAwAdjust_StabilityMode_Adj4"
        '
        'TxtAwAdjust_StabilityMode_Adj3
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj3, "TxtAwAdjust_StabilityMode_Adj3")
        Me.TxtAwAdjust_StabilityMode_Adj3.Name = "TxtAwAdjust_StabilityMode_Adj3"
        '
        'TxtAwAdjust_StabilityMode_Adj2
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj2, "TxtAwAdjust_StabilityMode_Adj2")
        Me.TxtAwAdjust_StabilityMode_Adj2.Name = "TxtAwAdjust_StabilityMode_Adj2"
        '
        'TxtAwAdjust_StabilityMode_Adj1
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Adj1, "TxtAwAdjust_StabilityMode_Adj1")
        Me.TxtAwAdjust_StabilityMode_Adj1.Name = "TxtAwAdjust_StabilityMode_Adj1"
        '
        'TxtAwAdjust_StabilityMode_Aw6
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw6, "TxtAwAdjust_StabilityMode_Aw6")
        Me.TxtAwAdjust_StabilityMode_Aw6.Name = "TxtAwAdjust_StabilityMode_Aw6"
        '
        'TxtAwAdjust_StabilityMode_Aw5
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw5, "TxtAwAdjust_StabilityMode_Aw5")
        Me.TxtAwAdjust_StabilityMode_Aw5.Name = "TxtAwAdjust_StabilityMode_Aw5"
        '
        'TxtAwAdjust_StabilityMode_Aw4
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw4, "TxtAwAdjust_StabilityMode_Aw4")
        Me.TxtAwAdjust_StabilityMode_Aw4.Name = "TxtAwAdjust_StabilityMode_Aw4"
        '
        'TxtAwAdjust_StabilityMode_Aw3
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw3, "TxtAwAdjust_StabilityMode_Aw3")
        Me.TxtAwAdjust_StabilityMode_Aw3.Name = "TxtAwAdjust_StabilityMode_Aw3"
        '
        'TxtAwAdjust_StabilityMode_Aw2
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw2, "TxtAwAdjust_StabilityMode_Aw2")
        Me.TxtAwAdjust_StabilityMode_Aw2.Name = "TxtAwAdjust_StabilityMode_Aw2"
        '
        'TxtAwAdjust_StabilityMode_Aw1
        '
        resources.ApplyResources(Me.TxtAwAdjust_StabilityMode_Aw1, "TxtAwAdjust_StabilityMode_Aw1")
        Me.TxtAwAdjust_StabilityMode_Aw1.Name = "TxtAwAdjust_StabilityMode_Aw1"
        '
        'LblAwAdjust_StabilityMode_Point6
        '
        Me.LblAwAdjust_StabilityMode_Point6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point6, "LblAwAdjust_StabilityMode_Point6")
        Me.LblAwAdjust_StabilityMode_Point6.Name = "LblAwAdjust_StabilityMode_Point6"
        '
        'LblAwAdjust_StabilityMode_Point5
        '
        Me.LblAwAdjust_StabilityMode_Point5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point5, "LblAwAdjust_StabilityMode_Point5")
        Me.LblAwAdjust_StabilityMode_Point5.Name = "LblAwAdjust_StabilityMode_Point5"
        '
        'LblAwAdjust_StabilityMode_Point4
        '
        Me.LblAwAdjust_StabilityMode_Point4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point4, "LblAwAdjust_StabilityMode_Point4")
        Me.LblAwAdjust_StabilityMode_Point4.Name = "LblAwAdjust_StabilityMode_Point4"
        '
        'LblAwAdjust_StabilityMode_Point3
        '
        Me.LblAwAdjust_StabilityMode_Point3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point3, "LblAwAdjust_StabilityMode_Point3")
        Me.LblAwAdjust_StabilityMode_Point3.Name = "LblAwAdjust_StabilityMode_Point3"
        '
        'LblAwAdjust_StabilityMode_Point2
        '
        Me.LblAwAdjust_StabilityMode_Point2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point2, "LblAwAdjust_StabilityMode_Point2")
        Me.LblAwAdjust_StabilityMode_Point2.Name = "LblAwAdjust_StabilityMode_Point2"
        '
        'LblAwAdjust_StabilityMode_Point1
        '
        Me.LblAwAdjust_StabilityMode_Point1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_Point1, "LblAwAdjust_StabilityMode_Point1")
        Me.LblAwAdjust_StabilityMode_Point1.Name = "LblAwAdjust_StabilityMode_Point1"
        '
        'BtnAwAdjust_StabilityModeSet
        '
        resources.ApplyResources(Me.BtnAwAdjust_StabilityModeSet, "BtnAwAdjust_StabilityModeSet")
        Me.BtnAwAdjust_StabilityModeSet.Name = "BtnAwAdjust_StabilityModeSet"
        Me.BtnAwAdjust_StabilityModeSet.UseVisualStyleBackColor = true
        '
        'LblAwAdjust_StabilityMode_LineTypeTitle
        '
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_LineTypeTitle, "LblAwAdjust_StabilityMode_LineTypeTitle")
        Me.LblAwAdjust_StabilityMode_LineTypeTitle.Name = "LblAwAdjust_StabilityMode_LineTypeTitle"
        '
        'CboAwAdjust_StabilityMode_LineType
        '
        Me.CboAwAdjust_StabilityMode_LineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAwAdjust_StabilityMode_LineType.FormattingEnabled = true
        Me.CboAwAdjust_StabilityMode_LineType.Items.AddRange(New Object() {resources.GetString("CboAwAdjust_StabilityMode_LineType.Items"), resources.GetString("CboAwAdjust_StabilityMode_LineType.Items1"), resources.GetString("CboAwAdjust_StabilityMode_LineType.Items2"), resources.GetString("CboAwAdjust_StabilityMode_LineType.Items3"), resources.GetString("CboAwAdjust_StabilityMode_LineType.Items4")})
        resources.ApplyResources(Me.CboAwAdjust_StabilityMode_LineType, "CboAwAdjust_StabilityMode_LineType")
        Me.CboAwAdjust_StabilityMode_LineType.Name = "CboAwAdjust_StabilityMode_LineType"
        '
        'LblAwAdjust_StabilityMode_AwTitle
        '
        Me.LblAwAdjust_StabilityMode_AwTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_AwTitle, "LblAwAdjust_StabilityMode_AwTitle")
        Me.LblAwAdjust_StabilityMode_AwTitle.Name = "LblAwAdjust_StabilityMode_AwTitle"
        '
        'LblAwAdjust_StabilityMode_PointTitle
        '
        Me.LblAwAdjust_StabilityMode_PointTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_PointTitle, "LblAwAdjust_StabilityMode_PointTitle")
        Me.LblAwAdjust_StabilityMode_PointTitle.Name = "LblAwAdjust_StabilityMode_PointTitle"
        '
        'LblAwAdjust_StabilityMode_AdjTitle
        '
        Me.LblAwAdjust_StabilityMode_AdjTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_StabilityMode_AdjTitle, "LblAwAdjust_StabilityMode_AdjTitle")
        Me.LblAwAdjust_StabilityMode_AdjTitle.Name = "LblAwAdjust_StabilityMode_AdjTitle"
        '
        'GrpAwAdjust_QuickMode
        '
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.BtnAdjValueCalc_QuickMode)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj6)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj5)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj4)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj3)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj2)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Adj1)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw6)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw5)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw4)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw3)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw2)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.TxtAwAdjust_QuickMode_Aw1)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point6)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point5)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point4)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point3)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point2)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_Point1)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.BtnAwAdjust_QuickModeSet)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_LineTypeTitle)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.CboAwAdjust_QuickMode_LineType)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_AwTitle)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_PointTitle)
        Me.GrpAwAdjust_QuickMode.Controls.Add(Me.LblAwAdjust_QuickMode_AdjTitle)
        resources.ApplyResources(Me.GrpAwAdjust_QuickMode, "GrpAwAdjust_QuickMode")
        Me.GrpAwAdjust_QuickMode.Name = "GrpAwAdjust_QuickMode"
        Me.GrpAwAdjust_QuickMode.TabStop = false
        '
        'BtnAdjValueCalc_QuickMode
        '
        resources.ApplyResources(Me.BtnAdjValueCalc_QuickMode, "BtnAdjValueCalc_QuickMode")
        Me.BtnAdjValueCalc_QuickMode.Name = "BtnAdjValueCalc_QuickMode"
        Me.BtnAdjValueCalc_QuickMode.UseVisualStyleBackColor = true
        '
        'TxtAwAdjust_QuickMode_Adj6
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj6, "TxtAwAdjust_QuickMode_Adj6")
        Me.TxtAwAdjust_QuickMode_Adj6.Name = "TxtAwAdjust_QuickMode_Adj6"
        '
        'TxtAwAdjust_QuickMode_Adj5
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj5, "TxtAwAdjust_QuickMode_Adj5")
        Me.TxtAwAdjust_QuickMode_Adj5.Name = "TxtAwAdjust_QuickMode_Adj5"
        '
        'TxtAwAdjust_QuickMode_Adj4
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj4, "TxtAwAdjust_QuickMode_Adj4")
        Me.TxtAwAdjust_QuickMode_Adj4.Name = "TxtAwAdjust_QuickMode_Adj4"
        '
        'TxtAwAdjust_QuickMode_Adj3
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj3, "TxtAwAdjust_QuickMode_Adj3")
        Me.TxtAwAdjust_QuickMode_Adj3.Name = "TxtAwAdjust_QuickMode_Adj3"
        '
        'TxtAwAdjust_QuickMode_Adj2
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj2, "TxtAwAdjust_QuickMode_Adj2")
        Me.TxtAwAdjust_QuickMode_Adj2.Name = "TxtAwAdjust_QuickMode_Adj2"
        '
        'TxtAwAdjust_QuickMode_Adj1
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Adj1, "TxtAwAdjust_QuickMode_Adj1")
        Me.TxtAwAdjust_QuickMode_Adj1.Name = "TxtAwAdjust_QuickMode_Adj1"
        '
        'TxtAwAdjust_QuickMode_Aw6
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw6, "TxtAwAdjust_QuickMode_Aw6")
        Me.TxtAwAdjust_QuickMode_Aw6.Name = "TxtAwAdjust_QuickMode_Aw6"
        '
        'TxtAwAdjust_QuickMode_Aw5
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw5, "TxtAwAdjust_QuickMode_Aw5")
        Me.TxtAwAdjust_QuickMode_Aw5.Name = "TxtAwAdjust_QuickMode_Aw5"
        '
        'TxtAwAdjust_QuickMode_Aw4
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw4, "TxtAwAdjust_QuickMode_Aw4")
        Me.TxtAwAdjust_QuickMode_Aw4.Name = "TxtAwAdjust_QuickMode_Aw4"
        '
        'TxtAwAdjust_QuickMode_Aw3
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw3, "TxtAwAdjust_QuickMode_Aw3")
        Me.TxtAwAdjust_QuickMode_Aw3.Name = "TxtAwAdjust_QuickMode_Aw3"
        '
        'TxtAwAdjust_QuickMode_Aw2
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw2, "TxtAwAdjust_QuickMode_Aw2")
        Me.TxtAwAdjust_QuickMode_Aw2.Name = "TxtAwAdjust_QuickMode_Aw2"
        '
        'TxtAwAdjust_QuickMode_Aw1
        '
        resources.ApplyResources(Me.TxtAwAdjust_QuickMode_Aw1, "TxtAwAdjust_QuickMode_Aw1")
        Me.TxtAwAdjust_QuickMode_Aw1.Name = "TxtAwAdjust_QuickMode_Aw1"
        '
        'LblAwAdjust_QuickMode_Point6
        '
        Me.LblAwAdjust_QuickMode_Point6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point6, "LblAwAdjust_QuickMode_Point6")
        Me.LblAwAdjust_QuickMode_Point6.Name = "LblAwAdjust_QuickMode_Point6"
        '
        'LblAwAdjust_QuickMode_Point5
        '
        Me.LblAwAdjust_QuickMode_Point5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point5, "LblAwAdjust_QuickMode_Point5")
        Me.LblAwAdjust_QuickMode_Point5.Name = "LblAwAdjust_QuickMode_Point5"
        '
        'LblAwAdjust_QuickMode_Point4
        '
        Me.LblAwAdjust_QuickMode_Point4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point4, "LblAwAdjust_QuickMode_Point4")
        Me.LblAwAdjust_QuickMode_Point4.Name = "LblAwAdjust_QuickMode_Point4"
        '
        'LblAwAdjust_QuickMode_Point3
        '
        Me.LblAwAdjust_QuickMode_Point3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point3, "LblAwAdjust_QuickMode_Point3")
        Me.LblAwAdjust_QuickMode_Point3.Name = "LblAwAdjust_QuickMode_Point3"
        '
        'LblAwAdjust_QuickMode_Point2
        '
        Me.LblAwAdjust_QuickMode_Point2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point2, "LblAwAdjust_QuickMode_Point2")
        Me.LblAwAdjust_QuickMode_Point2.Name = "LblAwAdjust_QuickMode_Point2"
        '
        'LblAwAdjust_QuickMode_Point1
        '
        Me.LblAwAdjust_QuickMode_Point1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_Point1, "LblAwAdjust_QuickMode_Point1")
        Me.LblAwAdjust_QuickMode_Point1.Name = "LblAwAdjust_QuickMode_Point1"
        '
        'BtnAwAdjust_QuickModeSet
        '
        resources.ApplyResources(Me.BtnAwAdjust_QuickModeSet, "BtnAwAdjust_QuickModeSet")
        Me.BtnAwAdjust_QuickModeSet.Name = "BtnAwAdjust_QuickModeSet"
        Me.BtnAwAdjust_QuickModeSet.UseVisualStyleBackColor = true
        '
        'LblAwAdjust_QuickMode_LineTypeTitle
        '
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_LineTypeTitle, "LblAwAdjust_QuickMode_LineTypeTitle")
        Me.LblAwAdjust_QuickMode_LineTypeTitle.Name = "LblAwAdjust_QuickMode_LineTypeTitle"
        '
        'CboAwAdjust_QuickMode_LineType
        '
        Me.CboAwAdjust_QuickMode_LineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAwAdjust_QuickMode_LineType.FormattingEnabled = true
        Me.CboAwAdjust_QuickMode_LineType.Items.AddRange(New Object() {resources.GetString("CboAwAdjust_QuickMode_LineType.Items"), resources.GetString("CboAwAdjust_QuickMode_LineType.Items1"), resources.GetString("CboAwAdjust_QuickMode_LineType.Items2"), resources.GetString("CboAwAdjust_QuickMode_LineType.Items3"), resources.GetString("CboAwAdjust_QuickMode_LineType.Items4")})
        resources.ApplyResources(Me.CboAwAdjust_QuickMode_LineType, "CboAwAdjust_QuickMode_LineType")
        Me.CboAwAdjust_QuickMode_LineType.Name = "CboAwAdjust_QuickMode_LineType"
        '
        'LblAwAdjust_QuickMode_AwTitle
        '
        Me.LblAwAdjust_QuickMode_AwTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_AwTitle, "LblAwAdjust_QuickMode_AwTitle")
        Me.LblAwAdjust_QuickMode_AwTitle.Name = "LblAwAdjust_QuickMode_AwTitle"
        '
        'LblAwAdjust_QuickMode_PointTitle
        '
        Me.LblAwAdjust_QuickMode_PointTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_PointTitle, "LblAwAdjust_QuickMode_PointTitle")
        Me.LblAwAdjust_QuickMode_PointTitle.Name = "LblAwAdjust_QuickMode_PointTitle"
        '
        'LblAwAdjust_QuickMode_AdjTitle
        '
        Me.LblAwAdjust_QuickMode_AdjTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblAwAdjust_QuickMode_AdjTitle, "LblAwAdjust_QuickMode_AdjTitle")
        Me.LblAwAdjust_QuickMode_AdjTitle.Name = "LblAwAdjust_QuickMode_AdjTitle"
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = true
        '
        'GrpCellManage
        '
        Me.GrpCellManage.Controls.Add(Me.GrpCellCoefsStability)
        Me.GrpCellManage.Controls.Add(Me.GrpCellCoefsQuick)
        Me.GrpCellManage.Controls.Add(Me.BtnFileSave)
        Me.GrpCellManage.Controls.Add(Me.BtnCellSave)
        Me.GrpCellManage.Controls.Add(Me.BtnCellLoad)
        Me.GrpCellManage.Controls.Add(Me.BtnFileLoad)
        resources.ApplyResources(Me.GrpCellManage, "GrpCellManage")
        Me.GrpCellManage.Name = "GrpCellManage"
        Me.GrpCellManage.TabStop = false
        '
        'GrpCellCoefsStability
        '
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityLineType)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityLineTypeTitle)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_b5)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_b4)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_b3)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_b2)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_b1)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_a5)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_a4)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_a3)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_a2)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_a1)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAw5)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAw4)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAw3)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAw2)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAw1)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNoTitle)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_aTitle)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityAwTitle)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNo1)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNo2)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityCoefs_bTitle)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNo3)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNo4)
        Me.GrpCellCoefsStability.Controls.Add(Me.LblStabilityNo5)
        resources.ApplyResources(Me.GrpCellCoefsStability, "GrpCellCoefsStability")
        Me.GrpCellCoefsStability.Name = "GrpCellCoefsStability"
        Me.GrpCellCoefsStability.TabStop = false
        '
        'LblStabilityLineType
        '
        Me.LblStabilityLineType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityLineType, "LblStabilityLineType")
        Me.LblStabilityLineType.Name = "LblStabilityLineType"
        '
        'LblStabilityLineTypeTitle
        '
        resources.ApplyResources(Me.LblStabilityLineTypeTitle, "LblStabilityLineTypeTitle")
        Me.LblStabilityLineTypeTitle.Name = "LblStabilityLineTypeTitle"
        '
        'LblStabilityCoefs_b5
        '
        Me.LblStabilityCoefs_b5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_b5, "LblStabilityCoefs_b5")
        Me.LblStabilityCoefs_b5.Name = "LblStabilityCoefs_b5"
        '
        'LblStabilityCoefs_b4
        '
        Me.LblStabilityCoefs_b4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_b4, "LblStabilityCoefs_b4")
        Me.LblStabilityCoefs_b4.Name = "LblStabilityCoefs_b4"
        '
        'LblStabilityCoefs_b3
        '
        Me.LblStabilityCoefs_b3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_b3, "LblStabilityCoefs_b3")
        Me.LblStabilityCoefs_b3.Name = "LblStabilityCoefs_b3"
        '
        'LblStabilityCoefs_b2
        '
        Me.LblStabilityCoefs_b2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_b2, "LblStabilityCoefs_b2")
        Me.LblStabilityCoefs_b2.Name = "LblStabilityCoefs_b2"
        '
        'LblStabilityCoefs_b1
        '
        Me.LblStabilityCoefs_b1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_b1, "LblStabilityCoefs_b1")
        Me.LblStabilityCoefs_b1.Name = "LblStabilityCoefs_b1"
        '
        'LblStabilityCoefs_a5
        '
        Me.LblStabilityCoefs_a5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_a5, "LblStabilityCoefs_a5")
        Me.LblStabilityCoefs_a5.Name = "LblStabilityCoefs_a5"
        '
        'LblStabilityCoefs_a4
        '
        Me.LblStabilityCoefs_a4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_a4, "LblStabilityCoefs_a4")
        Me.LblStabilityCoefs_a4.Name = "LblStabilityCoefs_a4"
        '
        'LblStabilityCoefs_a3
        '
        Me.LblStabilityCoefs_a3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_a3, "LblStabilityCoefs_a3")
        Me.LblStabilityCoefs_a3.Name = "LblStabilityCoefs_a3"
        '
        'LblStabilityCoefs_a2
        '
        Me.LblStabilityCoefs_a2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_a2, "LblStabilityCoefs_a2")
        Me.LblStabilityCoefs_a2.Name = "LblStabilityCoefs_a2"
        '
        'LblStabilityCoefs_a1
        '
        Me.LblStabilityCoefs_a1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_a1, "LblStabilityCoefs_a1")
        Me.LblStabilityCoefs_a1.Name = "LblStabilityCoefs_a1"
        '
        'LblStabilityAw5
        '
        Me.LblStabilityAw5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAw5, "LblStabilityAw5")
        Me.LblStabilityAw5.Name = "LblStabilityAw5"
        '
        'LblStabilityAw4
        '
        Me.LblStabilityAw4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAw4, "LblStabilityAw4")
        Me.LblStabilityAw4.Name = "LblStabilityAw4"
        '
        'LblStabilityAw3
        '
        Me.LblStabilityAw3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAw3, "LblStabilityAw3")
        Me.LblStabilityAw3.Name = "LblStabilityAw3"
        '
        'LblStabilityAw2
        '
        Me.LblStabilityAw2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAw2, "LblStabilityAw2")
        Me.LblStabilityAw2.Name = "LblStabilityAw2"
        '
        'LblStabilityAw1
        '
        Me.LblStabilityAw1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAw1, "LblStabilityAw1")
        Me.LblStabilityAw1.Name = "LblStabilityAw1"
        '
        'LblStabilityNoTitle
        '
        Me.LblStabilityNoTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNoTitle, "LblStabilityNoTitle")
        Me.LblStabilityNoTitle.Name = "LblStabilityNoTitle"
        '
        'LblStabilityCoefs_aTitle
        '
        Me.LblStabilityCoefs_aTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_aTitle, "LblStabilityCoefs_aTitle")
        Me.LblStabilityCoefs_aTitle.Name = "LblStabilityCoefs_aTitle"
        '
        'LblStabilityAwTitle
        '
        Me.LblStabilityAwTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityAwTitle, "LblStabilityAwTitle")
        Me.LblStabilityAwTitle.Name = "LblStabilityAwTitle"
        '
        'LblStabilityNo1
        '
        Me.LblStabilityNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNo1, "LblStabilityNo1")
        Me.LblStabilityNo1.Name = "LblStabilityNo1"
        '
        'LblStabilityNo2
        '
        Me.LblStabilityNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNo2, "LblStabilityNo2")
        Me.LblStabilityNo2.Name = "LblStabilityNo2"
        '
        'LblStabilityCoefs_bTitle
        '
        Me.LblStabilityCoefs_bTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityCoefs_bTitle, "LblStabilityCoefs_bTitle")
        Me.LblStabilityCoefs_bTitle.Name = "LblStabilityCoefs_bTitle"
        '
        'LblStabilityNo3
        '
        Me.LblStabilityNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNo3, "LblStabilityNo3")
        Me.LblStabilityNo3.Name = "LblStabilityNo3"
        '
        'LblStabilityNo4
        '
        Me.LblStabilityNo4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNo4, "LblStabilityNo4")
        Me.LblStabilityNo4.Name = "LblStabilityNo4"
        '
        'LblStabilityNo5
        '
        Me.LblStabilityNo5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblStabilityNo5, "LblStabilityNo5")
        Me.LblStabilityNo5.Name = "LblStabilityNo5"
        '
        'GrpCellCoefsQuick
        '
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickLineType)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickLineTypeTitle)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_b5)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_b4)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_b3)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_b2)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_b1)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_a5)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_a4)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_a3)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_a2)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_a1)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAw5)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAw4)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAw3)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAw2)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAw1)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNoTitle)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_aTitle)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickAwTitle)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNo1)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNo2)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickCoefs_bTitle)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNo3)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNo4)
        Me.GrpCellCoefsQuick.Controls.Add(Me.LblQuickNo5)
        resources.ApplyResources(Me.GrpCellCoefsQuick, "GrpCellCoefsQuick")
        Me.GrpCellCoefsQuick.Name = "GrpCellCoefsQuick"
        Me.GrpCellCoefsQuick.TabStop = false
        '
        'LblQuickLineType
        '
        Me.LblQuickLineType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickLineType, "LblQuickLineType")
        Me.LblQuickLineType.Name = "LblQuickLineType"
        '
        'LblQuickLineTypeTitle
        '
        resources.ApplyResources(Me.LblQuickLineTypeTitle, "LblQuickLineTypeTitle")
        Me.LblQuickLineTypeTitle.Name = "LblQuickLineTypeTitle"
        '
        'LblQuickCoefs_b5
        '
        Me.LblQuickCoefs_b5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_b5, "LblQuickCoefs_b5")
        Me.LblQuickCoefs_b5.Name = "LblQuickCoefs_b5"
        '
        'LblQuickCoefs_b4
        '
        Me.LblQuickCoefs_b4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_b4, "LblQuickCoefs_b4")
        Me.LblQuickCoefs_b4.Name = "LblQuickCoefs_b4"
        '
        'LblQuickCoefs_b3
        '
        Me.LblQuickCoefs_b3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_b3, "LblQuickCoefs_b3")
        Me.LblQuickCoefs_b3.Name = "LblQuickCoefs_b3"
        '
        'LblQuickCoefs_b2
        '
        Me.LblQuickCoefs_b2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_b2, "LblQuickCoefs_b2")
        Me.LblQuickCoefs_b2.Name = "LblQuickCoefs_b2"
        '
        'LblQuickCoefs_b1
        '
        Me.LblQuickCoefs_b1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_b1, "LblQuickCoefs_b1")
        Me.LblQuickCoefs_b1.Name = "LblQuickCoefs_b1"
        '
        'LblQuickCoefs_a5
        '
        Me.LblQuickCoefs_a5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_a5, "LblQuickCoefs_a5")
        Me.LblQuickCoefs_a5.Name = "LblQuickCoefs_a5"
        '
        'LblQuickCoefs_a4
        '
        Me.LblQuickCoefs_a4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_a4, "LblQuickCoefs_a4")
        Me.LblQuickCoefs_a4.Name = "LblQuickCoefs_a4"
        '
        'LblQuickCoefs_a3
        '
        Me.LblQuickCoefs_a3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_a3, "LblQuickCoefs_a3")
        Me.LblQuickCoefs_a3.Name = "LblQuickCoefs_a3"
        '
        'LblQuickCoefs_a2
        '
        Me.LblQuickCoefs_a2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_a2, "LblQuickCoefs_a2")
        Me.LblQuickCoefs_a2.Name = "LblQuickCoefs_a2"
        '
        'LblQuickCoefs_a1
        '
        Me.LblQuickCoefs_a1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_a1, "LblQuickCoefs_a1")
        Me.LblQuickCoefs_a1.Name = "LblQuickCoefs_a1"
        '
        'LblQuickAw5
        '
        Me.LblQuickAw5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAw5, "LblQuickAw5")
        Me.LblQuickAw5.Name = "LblQuickAw5"
        '
        'LblQuickAw4
        '
        Me.LblQuickAw4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAw4, "LblQuickAw4")
        Me.LblQuickAw4.Name = "LblQuickAw4"
        '
        'LblQuickAw3
        '
        Me.LblQuickAw3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAw3, "LblQuickAw3")
        Me.LblQuickAw3.Name = "LblQuickAw3"
        '
        'LblQuickAw2
        '
        Me.LblQuickAw2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAw2, "LblQuickAw2")
        Me.LblQuickAw2.Name = "LblQuickAw2"
        '
        'LblQuickAw1
        '
        Me.LblQuickAw1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAw1, "LblQuickAw1")
        Me.LblQuickAw1.Name = "LblQuickAw1"
        '
        'LblQuickNoTitle
        '
        Me.LblQuickNoTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNoTitle, "LblQuickNoTitle")
        Me.LblQuickNoTitle.Name = "LblQuickNoTitle"
        '
        'LblQuickCoefs_aTitle
        '
        Me.LblQuickCoefs_aTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_aTitle, "LblQuickCoefs_aTitle")
        Me.LblQuickCoefs_aTitle.Name = "LblQuickCoefs_aTitle"
        '
        'LblQuickAwTitle
        '
        Me.LblQuickAwTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickAwTitle, "LblQuickAwTitle")
        Me.LblQuickAwTitle.Name = "LblQuickAwTitle"
        '
        'LblQuickNo1
        '
        Me.LblQuickNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNo1, "LblQuickNo1")
        Me.LblQuickNo1.Name = "LblQuickNo1"
        '
        'LblQuickNo2
        '
        Me.LblQuickNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNo2, "LblQuickNo2")
        Me.LblQuickNo2.Name = "LblQuickNo2"
        '
        'LblQuickCoefs_bTitle
        '
        Me.LblQuickCoefs_bTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickCoefs_bTitle, "LblQuickCoefs_bTitle")
        Me.LblQuickCoefs_bTitle.Name = "LblQuickCoefs_bTitle"
        '
        'LblQuickNo3
        '
        Me.LblQuickNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNo3, "LblQuickNo3")
        Me.LblQuickNo3.Name = "LblQuickNo3"
        '
        'LblQuickNo4
        '
        Me.LblQuickNo4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNo4, "LblQuickNo4")
        Me.LblQuickNo4.Name = "LblQuickNo4"
        '
        'LblQuickNo5
        '
        Me.LblQuickNo5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblQuickNo5, "LblQuickNo5")
        Me.LblQuickNo5.Name = "LblQuickNo5"
        '
        'BtnFileSave
        '
        resources.ApplyResources(Me.BtnFileSave, "BtnFileSave")
        Me.BtnFileSave.Image = My.Resources.Resources.imgFileSave
        Me.BtnFileSave.Name = "BtnFileSave"
        Me.BtnFileSave.UseVisualStyleBackColor = true
        '
        'BtnCellSave
        '
        resources.ApplyResources(Me.BtnCellSave, "BtnCellSave")
        Me.BtnCellSave.Image = My.Resources.Resources.imgCellSave
        Me.BtnCellSave.Name = "BtnCellSave"
        Me.BtnCellSave.UseVisualStyleBackColor = true
        '
        'BtnCellLoad
        '
        Me.BtnCellLoad.Image = My.Resources.Resources.imgCellLoad
        resources.ApplyResources(Me.BtnCellLoad, "BtnCellLoad")
        Me.BtnCellLoad.Name = "BtnCellLoad"
        Me.BtnCellLoad.UseVisualStyleBackColor = true
        '
        'BtnFileLoad
        '
        Me.BtnFileLoad.Image = My.Resources.Resources.imgFileLoad
        resources.ApplyResources(Me.BtnFileLoad, "BtnFileLoad")
        Me.BtnFileLoad.Name = "BtnFileLoad"
        Me.BtnFileLoad.UseVisualStyleBackColor = true
        '
        'DlgFileLoad
        '
        Me.DlgFileLoad.FileName = "OpenFileDialog1"
        '
        'FrmMakerSetup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpCellManage)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.GrpAwAdjust)
        Me.Controls.Add(Me.GrpCellTempMonitor)
        Me.Controls.Add(Me.GrpCalCoefsAlarm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FrmMakerSetup"
        Me.ShowInTaskbar = false
        Me.GrpCalCoefsAlarm.ResumeLayout(false)
        Me.GrpCalCoefsAlarm.PerformLayout
        CType(Me.UdCalCoefsAlarm_Max,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.UdCalCoefsAlarm_Min,System.ComponentModel.ISupportInitialize).EndInit
        Me.GrpCellTempMonitor.ResumeLayout(false)
        Me.GrpCellTempMonitor.PerformLayout
        CType(Me.UdCellTempMonitor,System.ComponentModel.ISupportInitialize).EndInit
        Me.GrpAwAdjust.ResumeLayout(false)
        Me.GrpAwAdjust_StabilityMode.ResumeLayout(false)
        Me.GrpAwAdjust_StabilityMode.PerformLayout
        Me.GrpAwAdjust_QuickMode.ResumeLayout(false)
        Me.GrpAwAdjust_QuickMode.PerformLayout
        Me.GrpCellManage.ResumeLayout(false)
        Me.GrpCellCoefsStability.ResumeLayout(false)
        Me.GrpCellCoefsStability.PerformLayout
        Me.GrpCellCoefsQuick.ResumeLayout(false)
        Me.GrpCellCoefsQuick.PerformLayout
        Me.ResumeLayout(false)

End Sub

End Class
