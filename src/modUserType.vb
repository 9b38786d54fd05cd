''' <summary>
''' Plain data structures for device settings, operators, per-cell calibration, serial framing,
''' measurements and log files. They nest: DeviceInfo_t holds an array of LogFileInfo_t, each
''' wrapping one LogFileDataInfo_t, whose Quick and Stability coefficient arrays hold
''' AwAdjustCoefs_t entries. Being structures, they are copied by value on assignment, but their
''' array and Collection fields still point to the same objects after a copy.
''' </summary>
Module modUserType
    Structure DeviceInfo_t
        Public Version As String
        Public LogFileCount As Integer
        Public MeasureMode As Integer
        Public JudgeTime As Integer
        Public JudgeRange As Single
        Public Clock As String
        ''' <summary>
        ''' Declared without bounds, so it is Nothing until ReDim sizes it, and indexing it before
        ''' then throws.
        ''' </summary>
        Public LogFileInfo() As LogFileInfo_t
        Public AwDispDigit As Integer
    End Structure

    Structure OperatorInfo_t
        ''' <summary>
        ''' A reference type inside a value type: it stays Nothing until created, and copies of the
        ''' structure share one Collection.
        ''' </summary>
        Public OperatorNames As Collection
        Public OperatorRegCount As Short
        Public LastOperator As String
    End Structure

    Structure UserCellData_t
        Public SerialNo As Integer
        Public Quick_LineType As Integer
        Public Quick_Coefs() As AwAdjustCoefs_t
        Public Stability_LineType As Integer
        Public Stability_Coefs() As AwAdjustCoefs_t
        Public Measure5MinValue As Single
        Public MeasureTimeValue As Single
        Public ResponseTimeAdjValue As Single
        Public OperatorName As String
        Public Comment As String
        Public Quick_StdAw() As Single
        Public Stability_StdAw() As Single
    End Structure

    Structure ResponseTimeCalValue_t
        Public MeasureTime As Integer
        Public LogInterval As Integer
        Public Measure5MinValue As Single
        Public MeasureTimeValue As Single
        Public AdjValue As Single
    End Structure

    ''' <summary>
    ''' Members take implicit values 0 to 4, so a fresh variable starts as mcSAMPLE_NONE.
    ''' </summary>
    Public Enum EnumSampleStatus
        mcSAMPLE_NONE
        mcSAMPLE_BUSY
        mcSAMPLE_STOP
        mcSAMPLE_FINISH
        mcSAMPLE_ERROR_STOP
    End Enum

    Structure CtrlPos_t
        ''' <summary>
        ''' Dim members of a structure are public, the same as Public ones.
        ''' </summary>
        Dim STX As Short
        Dim ETX As Short
        Dim EOT As Short
    End Structure

    Structure CommFormat_t
        Public OKFlag As Boolean
        Dim CtrlPos As CtrlPos_t
        Public Bcc As Short
    End Structure

    Structure AwAdjustCoefs_t
        Dim Aw As Single
        Dim a As Single
        Dim b As Single
    End Structure

    Structure MeasureData_t
        Dim MeasureDateTime As Date
        Dim CellTemp As Single
        Dim CellAw As Single
        Dim Temp As Single
        Dim Humi As Single
    End Structure

    Friend Structure LogFileDataInfo_t
        Dim MeasureDateTime As Date
        Dim CellAw As Single
        Dim CellTemp As Single
        Dim Temp As Single
        Dim Humi As Single
        Dim LogDataCount As Integer
        Dim LogInterval As Integer
        ''' <summary>
        ''' Long here but Integer in UserCellData_t, so copying between them narrows and can
        ''' overflow.
        ''' </summary>
        Dim SerialNo As Long
        Dim Quick_LineType As Integer
        Dim Quick_Coefs() As AwAdjustCoefs_t
        Dim Stability_LineType As Integer
        Dim Stability_Coefs() As AwAdjustCoefs_t
        Dim CellCoefs_Alarm As Integer
        Dim CellTemp_Min As Single
        Dim CellTemp_Max As Single
        Dim CellTemp_Error As Integer
        Dim AwDispDigit As Integer
        Dim MeasureMode As Integer
        Dim JudgeTime As Integer
        Dim JudgeRange As Single
        Dim ResponseTimeAdjValue As Single
        Dim CellType As Integer
    End Structure

    Friend Structure LogFileInfo_t
        Dim FileName As String
        Dim LogFileData As LogFileDataInfo_t
        Dim Person As String
        Dim Comment() As String
    End Structure

End Module
