''' <summary>
''' Holds the user-editable calibration and measurement settings, with defaults filled in by the
''' constructor. The Language property accepts only "ja-JP" or "en-US" and falls back to Japanese
''' for anything else.
''' </summary>
Friend Class ClsSetData
    Public CalibrateDate As String
    Public Person As String
    Public SampleTime As Integer
    ''' <summary>
    ''' Declared with four elements; the constructor fills only indices 1 to 3, so index 0 stays at
    ''' zero.
    ''' </summary>
    Public StdAw(3) As Single
    Public SerialNo As Long   '3 -> 2024.06.21 update
    Private myLanguage As String
    Public CalMode As Integer
    Public Aw_LineType As Integer
    Public MeasureMode As Integer
    Public JudgeTime As Integer
    Public JudgeRange As Single
    Public LogInterval As Integer
    Public ResponseTimeCal_MeasureTime As Integer
    Public ResponseTimeCal_LogInterval As Integer
    Public ResponseTimeCal_CellType As Integer
    Public EnglishOnly As Boolean
    Public StabilityModeCondition As Integer

    Public Sub New()

        CalibrateDate = CStr(Today)
        Person = ""
        SampleTime = 10
        Aw_LineType = 0
        For i As Integer = 1 To 3
            StdAw(i) = 0
        Next
        ' Reference Aw of the three calibration points.
        StdAw(1) = 0 : StdAw(2) = 0.5 : StdAw(3) = 0.9
        SerialNo = 0
        CalMode = 1     'Stability calibration mode
        MeasureMode = 1     'Stability measuring mode
        JudgeTime = 1
        JudgeRange = 0.002
        LogInterval = 1
        ResponseTimeCal_MeasureTime = 5
        ResponseTimeCal_LogInterval = 0
        ResponseTimeCal_CellType = 0
        StabilityModeCondition = 0
        ' Assigned through the Language property rather than myLanguage, so the default passes the
        ' same check as any later assignment.
        Language = "ja-JP"  'Japanese
        EnglishOnly = False
    End Sub


    Public Property Language As String
        Get
            Language = myLanguage
        End Get
        Set(value As String)
            Select Case value
                Case "ja-JP", "en-US"    '日本語・英語
                    myLanguage = value
                ' Any other value, including Nothing, becomes "ja-JP"; for example, setting
                ' "fr-FR" makes Language read back "ja-JP".
                Case Else
                    myLanguage = "ja-JP"
            End Select
        End Set
    End Property
End Class
