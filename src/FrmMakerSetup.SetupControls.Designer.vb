Partial Class FrmMakerSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrpCalCoefsAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCalCoefsAlarmSet As System.Windows.Forms.Button
    Friend WithEvents LblCalCoefsAlarmRangeTitle As System.Windows.Forms.Label
    Friend WithEvents LblRange As System.Windows.Forms.Label
    Friend WithEvents UdCalCoefsAlarm_Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents UdCalCoefsAlarm_Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpCellTempMonitor As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCellTempMonitorSet As System.Windows.Forms.Button
    Friend WithEvents LblCellTempMonitorSign As System.Windows.Forms.Label
    Friend WithEvents LblCellTempMonitorUnit As System.Windows.Forms.Label
    Friend WithEvents UdCellTempMonitor As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpAwAdjust As System.Windows.Forms.GroupBox
    Friend WithEvents GrpAwAdjust_QuickMode As System.Windows.Forms.GroupBox
    Friend WithEvents LblAwAdjust_QuickMode_AwTitle As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_QuickMode_PointTitle As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_QuickMode_AdjTitle As System.Windows.Forms.Label
    Friend WithEvents GrpAwAdjust_StabilityMode As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAwAdjust_StabilityModeSet As System.Windows.Forms.Button
    Friend WithEvents LblAwAdjust_StabilityMode_LineTypeTitle As System.Windows.Forms.Label
    Friend WithEvents CboAwAdjust_StabilityMode_LineType As System.Windows.Forms.ComboBox
    Friend WithEvents LblAwAdjust_StabilityMode_AwTitle As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_PointTitle As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_AdjTitle As System.Windows.Forms.Label
    Friend WithEvents BtnAwAdjust_QuickModeSet As System.Windows.Forms.Button
    Friend WithEvents LblAwAdjust_QuickMode_LineTypeTitle As System.Windows.Forms.Label
    Friend WithEvents CboAwAdjust_QuickMode_LineType As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Adj1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAwAdjust_StabilityMode_Aw1 As System.Windows.Forms.TextBox
    Friend WithEvents LblAwAdjust_StabilityMode_Point6 As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_Point5 As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_Point4 As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_Point3 As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_Point2 As System.Windows.Forms.Label
    Friend WithEvents LblAwAdjust_StabilityMode_Point1 As System.Windows.Forms.Label
End Class
