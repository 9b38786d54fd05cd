''' <summary>
''' Every function here shows one modal MsgBox and blocks the calling thread until the user closes
''' it, then returns the button pressed. Texts and most titles are read from My.Resources on each
''' call, so they follow the resource culture in force at that moment.
''' </summary>
Module modDispMessage

    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Info_LogGetStop() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title is fixed, not read from the resources, so it is the same in every language.
        MsgTitleName = APP_NAME

        ' An Information box has only an OK button, so the result is always Ok. The return value
        ' keeps the same signature as the question dialogs.
        DispMessage_Info_LogGetStop = MsgBox(My.Resources.MSG_INFO_LOGGETSTOP, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Info_ChangeLanguage() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' Title and text are both read at call time, so they come out in whatever culture the
        ' resources resolve to at that moment.
        MsgTitleName = My.Resources.MSG_TITLE_CHANGE_LANGUAGE

        DispMessage_Info_ChangeLanguage = MsgBox(My.Resources.MSG_CHANGE_LANGUAGE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Display Information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display Information dialog.</remarks>
    Public Function DispMessage_Info_Point(ByVal Index As Integer) As MsgBoxResult
        ' The resource text must hold a {0} placeholder for the index. A placeholder numbered {1}
        ' or higher makes String.Format throw FormatException. Index is shown exactly as passed,
        ' with no offset, so the caller decides whether counting starts at 0 or 1. For example,
        ' "Point {0}" with 3 gives "Point 3".
        DispMessage_Info_Point = MsgBox(String.Format(My.Resources.MSG_INFO_POINT_START, Index.ToString), MsgBoxStyle.Information, My.Resources.MSG_INFO_POINT_START_TITLE)
    End Function
    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Registry_NewMake() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_REGISTRY_NEWMAKE_TITLE

        DispMessage_Registry_NewMake = MsgBox(My.Resources.MSG_REGISTRY_NEWMAKE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Registry_NewMake_Finish() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_REGISTRY_NEWMAKE_FINISH_TITLE

        DispMessage_Registry_NewMake_Finish = MsgBox(My.Resources.MSG_REGISTRY_NEWMAKE_FINISH, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Registry_Update() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_REGISTRY_UPDATE_TITLE

        DispMessage_Registry_Update = MsgBox(My.Resources.MSG_REGISTRY_UPDATE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Display information dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Display information dialog.</remarks>
    Public Function DispMessage_Registry_Update_Finish() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_REGISTRY_UPDATE_FINISH_TITLE

        DispMessage_Registry_Update_Finish = MsgBox(My.Resources.MSG_REGISTRY_UPDATE_FINISH, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set Clock Command dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set Clock Command dialog.</remarks>
    Public Function DispMessage_Finish_SetClock() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SETCLOCK_TITLE

        DispMessage_Finish_SetClock = MsgBox(My.Resources.MSG_FINISH_SETCLOCK, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set Log File Erase Command dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set Log File Erase Command dialog.</remarks>
    Public Function DispMessage_Finish_LogFileErase() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_LOGFILEERASE_TITLE

        DispMessage_Finish_LogFileErase = MsgBox(My.Resources.MSG_FINISH_LOGFILEERASE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Auth Word Coefs Set Command dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Auth Word Coefs Set Command dialog.</remarks>
    Public Function DispMessage_Finish_AwCoefsSet(ByRef result As Integer) As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        Dim disp_mes As String

        MsgTitleName = My.Resources.MSG_FINISH_AW_COEFSSET_TITLE
        disp_mes = My.Resources.MSG_FINISH_AW_COEFSSET
        ' Only 0 and 1 add a verdict. Any other result code shows the resource text alone. result
        ' is only read, so the caller's variable stays unchanged even though it is passed ByRef.
        Select Case result
            Case 0
                ' The verdict is joined straight onto the resource text with no separator, so any
                ' space or line break before it must be part of the resource string. For example,
                ' base text "Set: " with result 1 gives "Set: OK" followed by CRLF.
                disp_mes = disp_mes & "NG" & vbCrLf
            Case 1
                disp_mes = disp_mes & "OK" & vbCrLf
        End Select

        DispMessage_Finish_AwCoefsSet = MsgBox(disp_mes, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished CalData File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished CalData File Save dialog.</remarks>
    Public Function DispMessage_Finish_CalData_FileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title key is shared with the log and measure data save dialogs and the file-save
        ' cancel and error boxes, so editing it changes all of them.
        MsgTitleName = My.Resources.MSG_FILESAVE_TITLE

        DispMessage_Finish_CalData_FileSave = MsgBox(My.Resources.MSG_FINISH_CALDATA_FILESAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished LogData File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished LogData File Save dialog.</remarks>
    Public Function DispMessage_Finish_LogData_FileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FILESAVE_TITLE

        DispMessage_Finish_LogData_FileSave = MsgBox(My.Resources.MSG_FINISH_LOGDATA_FILESAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished MeasureData File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished MeasureData File Save dialog.</remarks>
    Public Function DispMessage_Finish_MeasureData_FileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FILESAVE_TITLE

        DispMessage_Finish_MeasureData_FileSave = MsgBox(My.Resources.MSG_FINISH_MEASUREDATA_FILESAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished CSV File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished CSV File Save dialog.</remarks>
    Public Function DispMessage_Finish_CSVFileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title key is shared with the CSV add dialog, so editing it changes both boxes.
        MsgTitleName = My.Resources.MSG_CSVFILE_CONVERT_TITLE


        DispMessage_Finish_CSVFileSave = MsgBox(My.Resources.MSG_FINISH_CSVFILE_SAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished CSV File Add dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished CSV File Add dialog.</remarks>
    Public Function DispMessage_Finish_CSVFileAdd() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_CSVFILE_CONVERT_TITLE

        DispMessage_Finish_CSVFileAdd = MsgBox(My.Resources.MSG_FINISH_CSVFILE_ADD, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished CoefsReset dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished CoefsReset dialog.</remarks>
    Public Function DispMessage_Finish_CoefsReset(ByVal mode As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_COEFSRESET_TITLE

        ' Only mode 0 selects the quick text. Every other value, not just 1, selects the stability
        ' text.
        If mode = 0 Then
            MsgText = My.Resources.MSG_FINISH_COEFSRESET_QUICK
        Else
            MsgText = My.Resources.MSG_FINISH_COEFSRESET_STABILITY
        End If

        DispMessage_Finish_CoefsReset = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Measure Mode Set dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Measure Mode Set dialog.</remarks>
    Public Function DispMessage_Finish_Set_MeasureMode(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_MEASUREMODE_TITLE
        MsgText = My.Resources.MSG_FINISH_MEASUREMODE
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_Set_MeasureMode = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set CalCoefsAlarm dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set CalCoefsAlarm dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Set_CalCoefsAlarm(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SETCALCOEFSALARM_TITLE
        MsgText = My.Resources.MSG_FINISH_SETCALCOEFSALARM
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Set_CalCoefsAlarm = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set CellTempMonitorRange dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set CellTempMonitorRange dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Set_CellTempMonitorRange(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SETCELLTEMPMONITOR_TITLE
        MsgText = My.Resources.MSG_FINISH_SETCELLTEMPMONITOR
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Set_CellTempMonitorRange = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished AW Display Digit Set dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished AW Display Digit Set dialog.</remarks>
    Public Function DispMessage_Finish_Set_AwDispDigit(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SET_AWDIGIT_TITLE
        MsgText = My.Resources.MSG_FINISH_SET_AWDIGIT
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_Set_AwDispDigit = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set QuickMode AwAdjust dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set QuickMode AwAdjust dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Set_QuickMode_AwAdjust(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SET_AWADJUST_QUICK_TITLE
        MsgText = My.Resources.MSG_FINISH_SET_AWADJUST_QUICK
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Set_QuickMode_AwAdjust = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set StabilityMode AwAdjust dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set StabilityMode AwAdjust dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Set_StabilityMode_AwAdjust(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SET_AWADJUST_STABILITY_TITLE
        MsgText = My.Resources.MSG_FINISH_SET_AWADJUST_STABILITY
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Set_StabilityMode_AwAdjust = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Get AwAdjust dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Get AwAdjust dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Get_AwAdjust(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_GET_AWADJUST_TITLE
        MsgText = My.Resources.MSG_FINISH_GET_AWADJUST
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Get_AwAdjust = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Set AwAdjust dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Set AwAdjust dialog.</remarks>
    Public Function DispMessage_Finish_MakerSetup_Set_AwAdjust(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_SET_AWADJUST_TITLE
        MsgText = My.Resources.MSG_FINISH_SET_AWADJUST
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_MakerSetup_Set_AwAdjust = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Save ResponseTime Adjust Value dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Save ResponseTime Adjust Value dialog.</remarks>
    Public Function DispMessage_Finish_ResponseTimeAdjValue(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_RESPONSETIME_ADJVALUE_TITLE
        MsgText = My.Resources.MSG_FINISH_RESPONSETIME_ADJVALUE
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_ResponseTimeAdjValue = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Cell Data Save File dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Cell Data Save File dialog.</remarks>
    Public Function DispMessage_Finish_CellData_SaveFile() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title key is shared with the save-cell dialog.
        MsgTitleName = My.Resources.MSG_FINISH_CELLDATA_SAVE_TITLE

        DispMessage_Finish_CellData_SaveFile = MsgBox(My.Resources.MSG_FINISH_CELLDATA_FILESAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Cell Data Save Cell dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Cell Data Save Cell dialog.</remarks>
    Public Function DispMessage_Finish_CellData_SaveCell(ByRef result As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' The title is shared with the cell data file save dialog, while the text comes from the
        ' cell-save resource.
        MsgTitleName = My.Resources.MSG_FINISH_CELLDATA_SAVE_TITLE
        MsgText = My.Resources.MSG_FINISH_CELLDATA_CELLSAVE
        ' Only 0 appends NG and only 1 appends OK. Any other code shows the bare resource text.
        Select Case result
            Case 0
                MsgText = MsgText & "NG" & vbCrLf
            Case 1
                MsgText = MsgText & "OK" & vbCrLf
        End Select

        DispMessage_Finish_CellData_SaveCell = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Finished Cell Data Initialize dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished Cell Data Initialize dialog.</remarks>
    Public Function DispMessage_Finish_CellData_Initialize(ByVal quick_span As Boolean, ByVal stability_span As Boolean, ByVal adj As Boolean) As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String
        Dim MsgText As String

        ' The heading always ends with a line break, and each selected item adds one more line
        ' break before itself. So a blank line always separates the heading from the first item.
        ' With all three flags false, the box shows only the heading and its trailing line break.
        MsgText = My.Resources.MSG_FINISH_CELLDATA_INIT & vbCrLf

        MsgTitleName = My.Resources.MSG_FINISH_CELLDATA_INIT_TITLE

        ' Items always appear in the fixed order stability, quick, adjust, whatever order the
        ' parameters come in. For example, quick_span and adj true give heading, CRLF, CRLF, quick
        ' text, CRLF, adjust text.
        If (stability_span) Then
            MsgText = MsgText & vbCrLf
            MsgText = MsgText & My.Resources.MSG_FINISH_CELLDATA_STABILITY_SPAN
        End If
        If (quick_span) Then
            MsgText = MsgText & vbCrLf
            MsgText = MsgText & My.Resources.MSG_FINISH_CELLDATA_QUICK_SPAN
        End If
        If (adj) Then
            MsgText = MsgText & vbCrLf
            MsgText = MsgText & My.Resources.MSG_FINISH_CELLDATA_ADJ
        End If


        DispMessage_Finish_CellData_Initialize = MsgBox(MsgText, MsgBoxStyle.Information, MsgTitleName)

    End Function
    ''' <summary>Finished all point dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Finished all point dialog.</remarks>
    Public Function DispMessage_Finish_AllPoint() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FINISH_ALL_POINT_TITLE

        ' OkOnly adds no icon, so unlike the other finished dialogs this box shows no icon; the
        ' result is always Ok.
        DispMessage_Finish_AllPoint = MsgBox(My.Resources.MSG_FINISH_ALL_POINT, MsgBoxStyle.OkOnly, MsgTitleName)
    End Function
    ''' <summary>Stop sample Command dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Stop sample Command dialog.</remarks>
    Public Function DispMessage_Stop_Sample() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_STOP_SAMPLE_TITLE

        DispMessage_Stop_Sample = MsgBox(My.Resources.MSG_STOP_SAMPLE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Data not save query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Data not save query dialog.</remarks>
    Public Function DispMessage_Query_DataNotSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_DATANOTSAVE_TITLE

        ' YesNo gives only Yes and No buttons, so callers compare the result against
        ' MsgBoxResult.Yes or MsgBoxResult.No.
        DispMessage_Query_DataNotSave = MsgBox(My.Resources.MSG_QUERY_DATANOTSAVE, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Data File delete query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Data File delete query dialog.</remarks>
    Public Function DispMessage_Query_DataFileDelete() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_DATAFILEDELETE_TITLE

        ' YesNo gives only Yes and No buttons, so the result is Yes or No.
        DispMessage_Query_DataFileDelete = MsgBox(My.Resources.MSG_QUERY_DATAFILEDELETE, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)

    End Function
    ''' <summary>Log File erase query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Log File erase query dialog.</remarks>
    Public Function DispMessage_Query_LogFileErase() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_LOGFILEERASE_TITLE

        ' YesNo gives only Yes and No buttons, so the result is Yes or No.
        DispMessage_Query_LogFileErase = MsgBox(My.Resources.MSG_QUERY_LOGFILEERASE, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Calc Humidity adjust cancel query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Calc Humidity adjust cancel query dialog.</remarks>
    Public Function DispMessage_Query_CalcHumi_Cancel() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_CALHUMI_CANCEL_TITLE

        ' YesNo gives only Yes and No buttons, so the result is Yes or No.
        DispMessage_Query_CalcHumi_Cancel = MsgBox(My.Resources.MSG_QUERY_CALHUMI_CANCEL, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Start next adjust query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Start next adjust query dialog.</remarks>
    Public Function DispMessage_Query_NextCal() As MsgBoxResult
    Dim MsgTitleName As String
        MsgTitleName = My.Resources.MSG_QUERY_NEXTCAL_TITLE

    ' YesNo gives only Yes and No buttons, so the result is Yes or No.
    DispMessage_Query_NextCal = MsgBox(My.Resources.MSG_QUERY_NEXTCAL, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Measure Data not save query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Measure Data not save query dialog.</remarks>
    Public Function DispMessage_Query_ReSampling() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_RESAMPLING_TITLE

        ' This question uses YesNo with the Information icon, so the result is Yes or No.
        DispMessage_Query_ReSampling = MsgBox(My.Resources.MSG_QUERY_RESAMPLING, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Reset Coefs query dialog.</summary>
    ''' <param name="mode">0:QuickMode 1:StabilityMode</param>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Reset Coefs query dialog.</remarks>
    Public Function DispMessage_Query_CoefsReset(ByVal mode As Integer) As MsgBoxResult
        Dim MsgText As String
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_COEFSRESET_TITLE
        ' Only mode 0 selects the quick-mode question. Every other value, not just 1, selects the
        ' stability-mode question.
        If mode = 0 Then
            MsgText = My.Resources.MSG_QUERY_COEFSRESET_QUICK
        Else
            MsgText = My.Resources.MSG_QUERY_COEFSRESET_STABILITY
        End If
        ' This question uses YesNo with the Information icon, so the result is Yes or No for
        ' either mode.
        DispMessage_Query_CoefsReset = MsgBox(MsgText, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Cell AwCoefs Reset No Execute Command dialog.</summary>
    Public Function DispMessage_Query_AwCoefsReset_NoExecute() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_COEFSRESET_NO_EXECUTE_TITLE

        DispMessage_Query_AwCoefsReset_NoExecute = MsgBox(My.Resources.MSG_QUERY_COEFSRESET_NO_EXECUTE, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Application Exit dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Application Exit dialog.</remarks>
    Public Function DispMessage_Query_ApplicationExit() As MsgBoxResult
        ' These three lines only write the current cultures to standard output and do not change
        ' the dialog. My.Resources looks up text by CurrentUICulture unless the resource Culture
        ' property is set, so the first line shows which language the exit question will be read
        ' in.
        Console.WriteLine("CurrentUICulture:" & System.Globalization.CultureInfo.CurrentUICulture.ToString())
        Console.WriteLine("CurrentCulture:" & System.Globalization.CultureInfo.CurrentCulture.ToString())
        Console.WriteLine("InvaliantCulture:" & System.Globalization.CultureInfo.InvariantCulture.ToString())

        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_APPLICATION_EXIT_TITLE

        ' This question uses YesNo with the Information icon, so the result is Yes or No.
        DispMessage_Query_ApplicationExit = MsgBox(My.Resources.MSG_QUERY_APPLICATION_EXIT, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>CSV Data not save query dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>CSV Data not save query dialog.</remarks>
    Public Function DispMessage_Query_CSVDataNotSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' The title is shared with the data-not-save question, and only the message text differs.
        MsgTitleName = My.Resources.MSG_QUERY_DATANOTSAVE_TITLE

        ' YesNo gives only Yes and No buttons, so the result is Yes or No.
        DispMessage_Query_CSVDataNotSave = MsgBox(My.Resources.MSG_QUERY_MEASUREDATA_NOTSAVE, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Query RespontTime AdjValue Not Save Dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Query RespontTime AdjValue Not Save Dialog.</remarks>
    Public Function DispMessage_Query_ResponseTimeAdjValueNotSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE_TITLE

        ' YesNo gives only Yes and No buttons, so the result is Yes or No.
        DispMessage_Query_ResponseTimeAdjValueNotSave = MsgBox(My.Resources.MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MsgTitleName)
    End Function
    ''' <summary>Cancel File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Cancel File Save dialog.</remarks>
    Public Function DispMessage_Cancel_FileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FILESAVE_TITLE

        DispMessage_Cancel_FileSave = MsgBox(My.Resources.MSG_CANCEL_FILESAVE, MsgBoxStyle.Information, MsgTitleName)
    End Function
    ''' <summary>Error Device GetInfo dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Device GetInfo dialog.</remarks>
    Public Function DispMessage_Error_Info() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_DEVICEINFO_TITLE

        ' A Critical box with no button style has only OK, so the result is always Ok.
        DispMessage_Error_Info = MsgBox(My.Resources.MSG_ERROR_DEVICEINFO, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Device None Command dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Device None Command dialog.</remarks>
    Public Function DispMessage_Error_UsbDeviceNone() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_DEVICENONE_TITLE

        DispMessage_Error_UsbDeviceNone = MsgBox(My.Resources.MSG_ERROR_DEVICENONE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Not Target File dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Not Target File dialog.</remarks>
    Public Function DispMessage_Error_NotTargetFile() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title is fixed, not read from the resources, so it does not change with the
        ' language.
        MsgTitleName = APP_NAME

        DispMessage_Error_NotTargetFile = MsgBox(My.Resources.MSG_ERROR_NOT_TARGET_FILE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Data LogFile dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Data LogFile dialog.</remarks>
    Public Function DispMessage_Error_LogFile() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This data error title is shared with the string error box.
        MsgTitleName = My.Resources.MSG_ERROR_DATA_TITLE

        DispMessage_Error_LogFile = MsgBox(My.Resources.MSG_ERROR_LOGFILE_DATA, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error LogFile Erase dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error LogFile Erase dialog.</remarks>
    Public Function DispMessage_Error_LogFileErase() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_LOGFILEERASE_TITLE

        DispMessage_Error_LogFileErase = MsgBox(My.Resources.MSG_ERROR_LOGFILEERASE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error SetClock dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error SetClock dialog.</remarks>
    Public Function DispMessage_Error_SetClock() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_SETCLOCK_TITLE

        DispMessage_Error_SetClock = MsgBox(My.Resources.MSG_ERROR_SETCLOCK, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error GetLog dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error GetLog dialog.</remarks>
    Public Function DispMessage_Error_GetLog() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_GETLOG_TITLE

        DispMessage_Error_GetLog = MsgBox(My.Resources.MSG_ERROR_GETLOG, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Command Not Accept dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Command Not Accept dialog.</remarks>
    Public Function DispMessage_Error_NotAccept() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' The message and title both come from the cell-disconnect resources.
        MsgTitleName = My.Resources.MSG_ERROR_CELL_DISCONNECT_TITLE

        DispMessage_Error_NotAccept = MsgBox(My.Resources.MSG_ERROR_CELL_DISCONNECT, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Multipoint Std Aw Setting dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Multipoint Std Aw Setting dialog.</remarks>
    Public Function DispMessage_Error_MultiPoint_StdAw_Setting() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_STDAW_SET_TITLE

        DispMessage_Error_MultiPoint_StdAw_Setting = MsgBox(My.Resources.MSG_ERROR_STDAW_SET, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error No Response dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error No Response dialog.</remarks>
    Public Function DispMessage_Error_NoResponse() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This comm title is shared with the timeout, IO and form-exit error boxes, so editing it
        ' changes all four.
        MsgTitleName = My.Resources.MSG_ERROR_COMM_TITLE

        DispMessage_Error_NoResponse = MsgBox(My.Resources.MSG_ERROR_COMM_NORESPONSE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Comm Timeout dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Comm Timeout dialog.</remarks>
    Public Function DispMessage_Error_CommTimeout() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_COMM_TITLE

        DispMessage_Error_CommTimeout = MsgBox(My.Resources.MSG_ERROR_COMM_TIMEOUT, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Comm IO dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Comm IO dialog.</remarks>
    Public Function DispMessage_Error_CommIo() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_COMM_TITLE

        DispMessage_Error_CommIo = MsgBox(My.Resources.MSG_ERROR_COMM_IO, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error clock data value error dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error clock data value error dialog.</remarks>
    Public Function DispMessage_Error_LogData() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title is fixed, not read from the resources, so only the message text is localized
        ' here.
        MsgTitleName = APP_NAME

        DispMessage_Error_LogData = MsgBox(My.Resources.MSG_ERROR_COMM_LOGDATA, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error File Save dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error File Save dialog.</remarks>
    Public Function DispMessage_Error_FileSave() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_FILESAVE_TITLE

        DispMessage_Error_FileSave = MsgBox(My.Resources.MSG_ERROR_FILESAVE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error string data value error.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error string data value error.</remarks>
    Public Function DispMessage_Error_String() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_DATA_TITLE

        DispMessage_Error_String = MsgBox(My.Resources.MSG_ERROR_DATA, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Aw Setting dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Aw Setting dialog.</remarks>
    Public Function DispMessage_Error_Aw_Setting() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        ' This title is shared with the Aw range error box, and only the message differs.
        MsgTitleName = My.Resources.MSG_ERROR_AW_SETTING_TITLE

        DispMessage_Error_Aw_Setting = MsgBox(My.Resources.MSG_ERROR_AW_SETTING, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Aw Range dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Aw Range dialog.</remarks>
    Public Function DispMessage_Error_Aw_Range() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_AW_SETTING_TITLE

        DispMessage_Error_Aw_Range = MsgBox(My.Resources.MSG_ERROR_AW_RANGE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Adj Range dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Adj Range dialog.</remarks>
    Public Function DispMessage_Error_Adj_Range() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_ADJ_SETTING_TITLE

        DispMessage_Error_Adj_Range = MsgBox(My.Resources.MSG_ERROR_ADJ_RANGE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Cell Connect state dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Cell Connect state dialog.</remarks>
    Public Function DispMessage_Error_CellConnect() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_CELL_STATUS_TITLE

        ' The text comes from the cell-already-connected resource under the cell status title.
        DispMessage_Error_CellConnect = MsgBox(My.Resources.MSG_ERROR_CELL_ALREADY_CONNECT, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>Error Cell DataFile dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks>Error Cell DataFile dialog.</remarks>
    Public Function DispMessage_Error_CellDataFile() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_CELL_DATAFILE_TITLE

        DispMessage_Error_CellDataFile = MsgBox(My.Resources.MSG_ERROR_CELL_DATAFILE, MsgBoxStyle.Critical, MsgTitleName)
    End Function
    ''' <summary>On Form exit command error dialog.</summary>
    ''' <returns>Dialog Button Selection</returns>
    ''' <remarks> On Form exit command error dialog.</remarks>
    Public Function DispMessage_Error_CommIO_FormExit() As MsgBoxResult
        'MsgBox title field name.
        Dim MsgTitleName As String

        MsgTitleName = My.Resources.MSG_ERROR_COMM_TITLE

        DispMessage_Error_CommIO_FormExit = MsgBox(My.Resources.MSG_ERROR_COMM_CTRL, MsgBoxStyle.Critical, MsgTitleName)
    End Function
End Module
