Option Strict Off
Option Explicit On

Public Class ClsMakerSetData

    Public CalCoefsAlarm_Min As Single
    Public CalCoefsAlarm_Max As Single

    Public CellTempMonitorRange As Single

    Public AwDispDigit As Integer

    Public AwAdjust_QuickMode_LineType As Integer
    ''' <summary>
    ''' Each Aw point pairs by index with the Adjust value at the same index, so both arrays must
    ''' keep the same length and order.
    ''' </summary>
    Public AwAdjust_QuickMode_Aw(5) As Single
    Public AwAdjust_QuickMode_Adjust(5) As Single

    Public AwAdjust_StabilityMode_LineType As Integer
    Public AwAdjust_StabilityMode_Aw(5) As Single
    Public AwAdjust_StabilityMode_Adjust(5) As Single

    Public Sub New()

        ' Default alarm bounds; Min must stay below Max.
        CalCoefsAlarm_Min = 0.1
        CalCoefsAlarm_Max = 2.0

        'Unit setting for monitoring cell temperature at before starting.
        CellTempMonitorRange = 1.0

        'Aw adjustment parameters

        'quick mode 
        AwAdjust_QuickMode_LineType = 2
        ' Quick mode curve points: Aw 0.0, 0.4, 0.6, 1.0 with adjustments -0.05, 0.0, 0.0, 0.5.
        AwAdjust_QuickMode_Aw(0) = 0.0 : AwAdjust_QuickMode_Aw(1) = 0.4 : AwAdjust_QuickMode_Aw(2) = 0.6 : AwAdjust_QuickMode_Aw(3) = 1.0
        AwAdjust_QuickMode_Aw(4) = 0.0 : AwAdjust_QuickMode_Aw(5) = 0.0 'Not used for 4th point or later.
        AwAdjust_QuickMode_Adjust(0) = -0.05 : AwAdjust_QuickMode_Adjust(1) = 0.0 : AwAdjust_QuickMode_Adjust(2) = 0.0 : AwAdjust_QuickMode_Adjust(3) = 0.5
        AwAdjust_QuickMode_Adjust(4) = 0.0 : AwAdjust_QuickMode_Adjust(5) = 0.0 'Not used for 4th point or later.

        'stability mode
        AwAdjust_StabilityMode_LineType = 1
        ' Stability mode uses three points, Aw 0.0, 0.6, 1.0, with only the 1.0 point shifted, by
        ' 0.02.
        AwAdjust_StabilityMode_Aw(0) = 0.0 : AwAdjust_StabilityMode_Aw(1) = 0.6 : AwAdjust_StabilityMode_Aw(2) = 1.0
        AwAdjust_StabilityMode_Aw(3) = 0.0 : AwAdjust_StabilityMode_Aw(4) = 0.0 : AwAdjust_StabilityMode_Aw(5) = 0.0 'Not used for 4th point or later.
        AwAdjust_StabilityMode_Adjust(0) = 0.0 : AwAdjust_StabilityMode_Adjust(1) = 0.0 : AwAdjust_StabilityMode_Adjust(2) = 0.02
        AwAdjust_StabilityMode_Adjust(3) = 0.0 : AwAdjust_StabilityMode_Adjust(4) = 0.0 : AwAdjust_StabilityMode_Adjust(5) = 0.0 'Not used for 4th point or later.

    End Sub

End Class
