' Handles the setup form's commands for calibration points and device writes. The StabilityMode
' click handlers read Aw/Adjust pairs from numbered text boxes and require Aw to rise strictly
' from point to point. The Set handler turns consecutive pairs into slope/intercept segments in
' StabilityModeCoefs, and the Validating/Validated handlers keep the QuickMode and StabilityMode
' arrays in step with the boxes. Each device routine calls Comm_DeviceCheck first, repeats one
' Comm_* command while it times out using the form-level RetryCount, and returns 1 for success or
' 0 for failure. The click handlers wrap their work in Button_Disable and Button_Enable, because
' the device loops call Application.DoEvents and would otherwise let another command start
' mid-transfer.
Partial Public Class FrmMakerSetup

    ''' <summary>
    ''' Holds one calibration point: an Aw value and the Adjust value paired with it.
    ''' </summary>
    Private Structure AwAdjust_t
        Public Aw As Single
        Public Adjust As Single
    End Structure

    ''' <summary>
    ''' Reads the stability-mode points and checks their order, then stores all six box pairs in
    ''' MakerSetData and passes them to Reg_Save_MakerSetup_AwAdjust_StabilityMode. It then converts
    ''' the points to segment coefficients and writes them to the device. On an Aw order error
    ''' nothing is stored or sent, and the controls are only re-enabled.
    ''' </summary>
    Private Sub BtnAwAdjust_StabilityModeSet_Click(sender As Object, e As EventArgs) Handles BtnAwAdjust_StabilityModeSet.Click

        Dim i, n As Integer
        Dim temp As Single
        Dim dAw, dAdjust As Single

        Button_Disable()

        ' The combo index counts segments, so n segments need n+1 points: index 1 gives n = 2,
        ' which reads boxes 1 to 3 into StabilityMode(0) to StabilityMode(2).
        n = CboAwAdjust_StabilityMode_LineType.SelectedIndex + 1

        ' A box that is empty or not numeric is taken as 0 for both Aw and Adjust; numeric text is
        ' converted implicitly to Single on assignment.
        For i = 0 To n
            If IsNumeric(TxtAwAdjust_StabilityMode_Aw(i + 1).Text) = True Then
                StabilityMode(i).Aw = TxtAwAdjust_StabilityMode_Aw(i + 1).Text
            Else
                StabilityMode(i).Aw = 0
            End If
            If IsNumeric(TxtAwAdjust_StabilityMode_Adj(i + 1).Text) = True Then
                StabilityMode(i).Adjust = TxtAwAdjust_StabilityMode_Adj(i + 1).Text
            Else
                StabilityMode(i).Adjust = 0
            End If
        Next

        ' Aw must rise strictly from point to point. An equal or lower value, for example 0.50
        ' followed by 0.50, shows the Aw setting error and leaves without saving or sending
        ' anything. This also keeps every dAw computed below above zero.
        temp = StabilityMode(0).Aw
        For i = 1 To n
            If temp < StabilityMode(i).Aw Then
                temp = StabilityMode(i).Aw
            Else
                DispMessage_Error_Aw_Setting()
                GoTo Exit_STABILITY_AW_SET
            End If
        Next

        ' The stored line type is the raw combo index, not n. All six box pairs are stored,
        ' including those beyond the points in use, with non-numeric text saved as 0; the If
        ' operator calls CSng only when the text is numeric.
        MakerSetData.AwAdjust_StabilityMode_LineType = CboAwAdjust_StabilityMode_LineType.SelectedIndex

        For i = 0 To 5
            MakerSetData.AwAdjust_StabilityMode_Aw(i) = If(IsNumeric(TxtAwAdjust_StabilityMode_Aw(i + 1).Text), CSng(TxtAwAdjust_StabilityMode_Aw(i + 1).Text), 0)
            MakerSetData.AwAdjust_StabilityMode_Adjust(i) = If(IsNumeric(TxtAwAdjust_StabilityMode_Adj(i + 1).Text), CSng(TxtAwAdjust_StabilityMode_Adj(i + 1).Text), 0)
        Next

        ' Saving happens before the segment math and the device write, so the stored values remain
        ' even if the later write fails.
        Reg_Save_MakerSetup_AwAdjust_StabilityMode()

        ' Segment i joins point i to point i+1. Its Aw field is the upper Aw bound that
        ' BtnAdjValueCalc_StabilityMode_Click compares against, and the last segment's bound is 1
        ' so it covers the rest of the range.
        For i = 0 To n - 1
            dAw = StabilityMode(i + 1).Aw - StabilityMode(i).Aw
            dAdjust = StabilityMode(i + 1).Adjust - StabilityMode(i).Adjust
            If dAw <> 0 Then
                If i = n - 1 Then
                    '5点取得の場合、EEPROM書き込みデータがFで書き込み位置を示すため、5点目がAw1.0になるよう考慮
                    StabilityModeCoefs(i).Aw = 1
                Else
                    StabilityModeCoefs(i).Aw = StabilityMode(i + 1).Aw
                End If
                ' Slope and intercept make Adjust = a*Aw + b pass through both ends. Example:
                ' points (0.2, 0.01), (0.5, 0.04), (0.9, 0.02) with n = 2 give segment 0 with a =
                ' 0.03/0.3 = 0.1, b = 0.01 - 0.1*0.2 = -0.01 and bound 0.5. Segment 1 gets a =
                ' -0.02/0.4 = -0.05, b = 0.04 + 0.05*0.5 = 0.065 and bound 1.
                StabilityModeCoefs(i).a = dAdjust / dAw
                StabilityModeCoefs(i).b = StabilityMode(i).Adjust - StabilityModeCoefs(i).a * StabilityMode(i).Aw
            End If
        Next
        ' The device always receives five entries, so unused ones copy the last real segment. With
        ' n = 2, entries 2 to 4 repeat entry 1; with n = 5 the loop does not run.
        For i = n To 4
            StabilityModeCoefs(i).Aw = StabilityModeCoefs(n - 1).Aw
            StabilityModeCoefs(i).a = StabilityModeCoefs(n - 1).a
            StabilityModeCoefs(i).b = StabilityModeCoefs(n - 1).b
        Next

        ' The write routine shows its own finish or error message.
        MakerSetup_Set_StabilityMode_AwAdjust(MakerSetData.AwAdjust_StabilityMode_LineType, StabilityModeCoefs)

' Both the error jump and the normal path end here, so the controls are re-enabled in either case.
Exit_STABILITY_AW_SET:
        Button_Enable()

    End Sub

    ''' <summary>
    ''' Fills each stability Adjust box from the coefficients currently in StabilityModeCoefs,
    ''' evaluated at that box's Aw. This shows what the existing segments give at each point. Only
    ''' the Aw boxes are read; the Adjust boxes are overwritten.
    ''' </summary>
    Private Sub BtnAdjValueCalc_StabilityMode_Click(sender As Object, e As EventArgs) Handles BtnAdjValueCalc_StabilityMode.Click

        Dim i, j, n As Integer
        Dim dAw, dAdjust As Single

        Button_Disable()

        n = CboAwAdjust_StabilityMode_LineType.SelectedIndex + 1

        ' As in the Set handler, an empty or non-numeric Aw box is read as 0.
        For i = 0 To n
            If IsNumeric(TxtAwAdjust_StabilityMode_Aw(i + 1).Text) = True Then
                StabilityMode(i).Aw = TxtAwAdjust_StabilityMode_Aw(i + 1).Text
            Else
                StabilityMode(i).Aw = 0
            End If
        Next

        ' dAw only holds the running maximum here; the same strict rising-Aw rule as in the Set
        ' handler applies.
        dAw = StabilityMode(0).Aw
        For i = 1 To n
            If dAw < StabilityMode(i).Aw Then
                dAw = StabilityMode(i).Aw
            Else
                DispMessage_Error_Aw_Setting()
                GoTo Exit_STABILITY_ADJ_SET
            End If
        Next

        For i = 0 To n
            For j = 0 To 4
                ' The first segment whose upper bound is at or above the point's Aw is used. With
                ' the example coefficients, Aw 0.7 skips segment 0 (bound 0.5) and uses segment 1:
                ' -0.05*0.7 + 0.065 = 0.030. A point above every bound leaves its box unchanged.
                If StabilityMode(i).Aw <= StabilityModeCoefs(j).Aw Then
                    dAdjust = StabilityModeCoefs(j).a * StabilityMode(i).Aw + StabilityModeCoefs(j).b
                    TxtAwAdjust_StabilityMode_Adj(i + 1).Text = dAdjust.ToString("0.000")
                    Exit For
                End If
            Next
        Next

Exit_STABILITY_ADJ_SET:

        Button_Enable()

    End Sub


    '----------------------------------------------------------------------------------------------------------------------
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click

        ' Closing the form is the only action; nothing is saved or sent here.
        Me.Close()

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub Button_Disable()

        ' Disables every command group and button while a command runs, because the device loops
        ' call Application.DoEvents and clicks processed there could start a second transfer.
        GrpCalCoefsAlarm.Enabled = False
        GrpCellTempMonitor.Enabled = False
        GrpAwAdjust.Enabled = False
        GrpCellManage.Enabled = False
        BtnFileSave.Enabled = False
        BtnCellSave.Enabled = False
        BtnBack.Enabled = False

    End Sub

    Private Sub Button_Enable()

        GrpCalCoefsAlarm.Enabled = True
        GrpCellTempMonitor.Enabled = True
        GrpAwAdjust.Enabled = True
        ' Buttons that need loaded cell data follow myCellDataLoadFlag instead of being enabled
        ' outright, both here and for the file and cell save buttons.
        BtnAdjValueCalc_QuickMode.Enabled = myCellDataLoadFlag
        BtnAdjValueCalc_StabilityMode.Enabled = myCellDataLoadFlag
        GrpCellManage.Enabled = True
        BtnFileSave.Enabled = myCellDataLoadFlag
        BtnCellSave.Enabled = myCellDataLoadFlag
        BtnBack.Enabled = True

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Set_CalCoefsAlarm() As Integer
        '引数:なし
        '戻値:True - 書込み成功，False - 書込み失敗

        Dim response As Integer
        ' result is an Integer. -1 means the command is still pending and keeps the loop running,
        ' 1 is success, and False converts to 0 for failure. Assigning True would give -1 and keep
        ' the loop going.
        Dim result As Integer
        Dim CommRx As String

        ' If the device check fails, no command is sent and the function returns 0 after
        ' Usb_DeviceClose.
        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_WCA
        End If

        ' RetryCount is a form-level counter shared by the device routines, so it is reset before
        ' each command's loop.
        RetryCount = 0
        result = -1

        Do
            ' DoEvents lets the form process pending messages between attempts; CommRx is cleared
            ' so each attempt starts with an empty reply.
            Application.DoEvents()
            CommRx = ""
            response = Comm_WCA(MakerSetData.CalCoefsAlarm_Min, MakerSetData.CalCoefsAlarm_Max, CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    result = 1
                    DispMessage_Finish_MakerSetup_Set_CalCoefsAlarm(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Set_CalCoefsAlarm(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Set_CalCoefsAlarm(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    ' Only a timeout leads to another attempt. After RETRY_MAX consecutive
                    ' timeouts, a timeout message is shown and the function returns 0.
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                ' Any unlisted response ends the loop with 0 and shows no message.
                Case Else
                    result = False
            End Select

        Loop While result = -1

Exit_WCA:
        Usb_DeviceClose()
        MakerSetup_Set_CalCoefsAlarm = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Set_CellTempMonitorRange() As Integer
        '引数:なし
        '戻値:True - 書込み成功，False - 書込み失敗

        Dim response As Integer
        Dim result As Integer
        Dim CommRx As String

        ' Uses the same check, retry loop and result coding as MakerSetup_Set_CalCoefsAlarm,
        ' sending MakerSetData.CellTempMonitorRange with Comm_WCT.
        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_WCT
        End If

        RetryCount = 0
        result = -1

        Do
            Application.DoEvents()
            CommRx = ""
            response = Comm_WCT(MakerSetData.CellTempMonitorRange, CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    result = 1
                    DispMessage_Finish_MakerSetup_Set_CellTempMonitorRange(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Set_CellTempMonitorRange(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Set_CellTempMonitorRange(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                Case Else
                    result = False
            End Select

        Loop While result = -1

Exit_WCT:
        Usb_DeviceClose()
        MakerSetup_Set_CellTempMonitorRange = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Get_AwAdjust(ByRef QuickLineType As Integer, ByRef QuickCoefs() As AwAdjustCoefs_t, _
                                             ByRef StabilityLineType As Integer, ByRef StabilityCoefs() As AwAdjustCoefs_t) As Integer
        '戻値:True - 読込み成功，False - 読込み失敗

        Dim response As Integer
        ' Reads the quick-mode table with Comm_RNA, then the stability-mode table with Comm_RTA,
        ' into the ByRef arguments; the coefficient arrays must already hold at least five
        ' elements. The second read runs only if the first succeeds, and only the second shows the
        ' success message.
        Dim result As Integer
        Dim i As Integer
        Dim CommRx As String
        Dim str_rx() As String

        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_RNA
        End If

        RetryCount = 0
        result = -1

        Do
            Application.DoEvents()
            CommRx = ""
            response = Comm_RNA(CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    ' The reply is comma-separated. Field 1 is the line type, followed by five
                    ' groups of three fields for Aw, a and b, so entry i uses fields 3i+2 to 3i+4
                    ' and the reply needs at least 17 fields.
                    str_rx = CommRx.Split(","c)
                    QuickLineType = CInt(str_rx(1))
                    For i = 0 To 4
                        ' Values are fixed-point: Aw arrives in thousandths and a, b in
                        ' hundred-thousandths. An Aw field of 500 gives 0.5 and an a field of
                        ' 12345 gives 0.12345, matching the 3 and 5 decimals shown by
                        ' Disp_MakerCellData.
                        QuickCoefs(i).Aw = CSng(str_rx(i * 3 + 2)) / 1000.0F
                        QuickCoefs(i).a = CSng(str_rx(i * 3 + 3)) / 100000.0F
                        ' Only the first 8 characters of the b field are parsed, so anything after
                        ' them in that field is ignored.
                        QuickCoefs(i).b = CSng(str_rx(i * 3 + 4).Substring(0, 8)) / 100000.0F
                    Next
                    result = 1
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Get_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Get_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                Case Else
                    result = False
            End Select

        Loop While result = -1

        ' result is 0 after any failure, so a failed quick-mode read skips the stability read and
        ' the stability outputs keep their previous values.
        If result <> 0 Then
            RetryCount = 0
            result = -1
            Do
                Application.DoEvents()
                CommRx = ""
                response = Comm_RTA(CommRx)
                Select Case response
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        str_rx = CommRx.Split(","c)
                        StabilityLineType = CInt(str_rx(1))
                        For i = 0 To 4
                            StabilityCoefs(i).Aw = CSng(str_rx(i * 3 + 2)) / 1000.0F
                            StabilityCoefs(i).a = CSng(str_rx(i * 3 + 3)) / 100000.0F
                            StabilityCoefs(i).b = CSng(str_rx(i * 3 + 4).Substring(0, 8)) / 100000.0F
                        Next
                        result = 1
                        DispMessage_Finish_MakerSetup_Get_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                        result = False
                        DispMessage_Finish_MakerSetup_Get_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        DispMessage_Error_NotAccept()
                        result = False
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                        result = False
                        DispMessage_Finish_MakerSetup_Get_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount = RetryCount + 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_CommTimeout()
                            result = False
                        End If
                    Case Else
                        result = False
                End Select

            Loop While result = -1
        End If

Exit_RNA:
        ' This label is reached on every path, including a failed device check, so the device is
        ' closed each time.
        Usb_DeviceClose()
        MakerSetup_Get_AwAdjust = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Set_AwAdjust(ByRef QuickLineType As Integer, ByRef QuickCoefs() As AwAdjustCoefs_t, _
                                             ByVal StabilityLineType As Integer, ByVal StabilityCoefs() As AwAdjustCoefs_t) As Integer
        '戻値:True - 書込み成功，False - 書込み失敗

        Dim response As Integer
        ' Writes the quick-mode table with Comm_WNA and then the stability table with Comm_WTA,
        ' each with the timeout retry loop. The second write runs only if the first succeeded.
        Dim result As Integer
        Dim CommRx As String

        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_WNA
        End If

        RetryCount = 0
        result = -1

        Do
            Application.DoEvents()
            CommRx = ""
            response = Comm_WNA(QuickLineType, QuickCoefs, CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    result = 1
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Set_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Set_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                Case Else
                    result = False
            End Select

        Loop While result = -1

        If result <> 0 Then
            RetryCount = 0
            result = -1
            Do
                Application.DoEvents()
                CommRx = ""
                response = Comm_WTA(StabilityLineType, StabilityCoefs, CommRx)
                Select Case response
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        result = 1
                        ' Success is reported once, after both writes; the first write's success
                        ' shows no message.
                        DispMessage_Finish_MakerSetup_Set_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                        result = False
                        DispMessage_Finish_MakerSetup_Set_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        DispMessage_Error_NotAccept()
                        result = False
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                        result = False
                        DispMessage_Finish_MakerSetup_Set_AwAdjust(result)
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount = RetryCount + 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_CommTimeout()
                            result = False
                        End If
                    Case Else
                        result = False
                End Select

            Loop While result = -1
        End If

Exit_WNA:
        Usb_DeviceClose()
        MakerSetup_Set_AwAdjust = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Set_QuickMode_AwAdjust(ByVal linetype As Integer, ByRef coefs() As AwAdjustCoefs_t) As Integer
        '戻値:True - 書込み成功，False - 書込み失敗

        Dim response As Integer
        ' Writes only the quick-mode table with Comm_WNA and reports the outcome itself, using the
        ' same result coding as the other device routines.
        Dim result As Integer
        Dim CommRx As String

        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_WNA
        End If

        RetryCount = 0
        result = -1

        Do
            Application.DoEvents()
            CommRx = ""
            response = Comm_WNA(linetype, coefs, CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    result = 1
                    DispMessage_Finish_MakerSetup_Set_QuickMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Set_QuickMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Set_QuickMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                Case Else
                    result = False
            End Select

        Loop While result = -1

Exit_WNA:
        Usb_DeviceClose()
        MakerSetup_Set_QuickMode_AwAdjust = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    Private Function MakerSetup_Set_StabilityMode_AwAdjust(ByVal linetype As Integer, ByRef coefs() As AwAdjustCoefs_t) As Integer
        '戻値:True - 書込み成功，False - 書込み失敗

        Dim response As Integer
        Dim result As Integer
        Dim CommRx As String

        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            result = False
            GoTo Exit_WNA
        End If

        RetryCount = 0
        result = -1

        Do
            Application.DoEvents()
            CommRx = ""
            ' Writes only the stability table with Comm_WTA. This is the routine
            ' BtnAwAdjust_StabilityModeSet_Click calls with the five padded segments.
            response = Comm_WTA(linetype, coefs, CommRx)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    result = 1
                    DispMessage_Finish_MakerSetup_Set_StabilityMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                    result = False
                    DispMessage_Finish_MakerSetup_Set_StabilityMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    DispMessage_Error_NotAccept()
                    result = False
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    result = False
                    DispMessage_Finish_MakerSetup_Set_StabilityMode_AwAdjust(result)
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        DispMessage_Error_CommTimeout()
                        result = False
                    End If
                Case Else
                    result = False
            End Select

        Loop While result = -1

        Usb_DeviceClose()

Exit_WNA:
        MakerSetup_Set_StabilityMode_AwAdjust = result

    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_QuickMode_Aw_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtAwAdjust_QuickMode_Aw1.Validating, TxtAwAdjust_QuickMode_Aw2.Validating, _
        TxtAwAdjust_QuickMode_Aw3.Validating, TxtAwAdjust_QuickMode_Aw4.Validating, TxtAwAdjust_QuickMode_Aw5.Validating, TxtAwAdjust_QuickMode_Aw6.Validating

        Dim boxobj As TextBox
        Dim index As Integer
        Dim temp As Single

        boxobj = CType(sender, TextBox)
        ' The box number is the last character of the control name, so this works for Aw1 to Aw6
        ' and maps them to QuickMode(0) to QuickMode(5).
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        If IsNumeric(boxobj.Text) = True Then
            temp = CSng(boxobj.Text)
            ' Values from 0 to 1 inclusive are stored. Anything else shows the range error and
            ' cancels, which keeps focus in the box.
            If temp >= 0 And temp <= 1 Then
                QuickMode(index - 1).Aw = temp
            Else
                DispMessage_Error_Aw_Range()
                e.Cancel = True
            End If
        Else
            ' An empty box passes without changing QuickMode; non-numeric text cancels without a
            ' message.
            If boxobj.Text <> "" Then
                e.Cancel = True  '空白で無く、かつ数値で無い場合
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_QuickMode_Aw_Validated(sender As Object, e As System.EventArgs) Handles TxtAwAdjust_QuickMode_Aw1.Validated, TxtAwAdjust_QuickMode_Aw2.Validated, _
        TxtAwAdjust_QuickMode_Aw3.Validated, TxtAwAdjust_QuickMode_Aw4.Validated, TxtAwAdjust_QuickMode_Aw5.Validated, TxtAwAdjust_QuickMode_Aw6.Validated

        Dim boxobj As TextBox
        Dim index As Integer

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        ' Runs only after validation passes and rewrites the box from the stored value with three
        ' decimals. An entry of 0.5 shows as 0.500, and a cleared box gets back its previous
        ' stored value.
        boxobj.Text = QuickMode(index - 1).Aw.ToString("0.000")

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_QuickMode_Adj_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtAwAdjust_QuickMode_Adj1.Validating, TxtAwAdjust_QuickMode_Adj2.Validating, _
        TxtAwAdjust_QuickMode_Adj3.Validating, TxtAwAdjust_QuickMode_Adj4.Validating, TxtAwAdjust_QuickMode_Adj5.Validating, TxtAwAdjust_QuickMode_Adj6.Validating

        Dim boxobj As TextBox
        Dim index As Integer
        Dim temp As Single

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        If IsNumeric(boxobj.Text) = True Then
            temp = CSng(boxobj.Text)
            ' Adjust accepts -1 to 1 inclusive, wider than the 0 to 1 Aw range; the rules for
            ' empty and non-numeric text match the Aw handler.
            If temp >= -1 And temp <= 1 Then
                QuickMode(index - 1).Adjust = temp
            Else
                DispMessage_Error_Adj_Range()
                e.Cancel = True
            End If
        Else
            If boxobj.Text <> "" Then
                e.Cancel = True  '空白で無く、かつ数値で無い場合
            End If
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_QuickMode_Adj_Validated(sender As Object, e As System.EventArgs) Handles TxtAwAdjust_QuickMode_Adj1.Validated, TxtAwAdjust_QuickMode_Adj2.Validated, _
        TxtAwAdjust_QuickMode_Adj3.Validated, TxtAwAdjust_QuickMode_Adj4.Validated, TxtAwAdjust_QuickMode_Adj5.Validated, TxtAwAdjust_QuickMode_Adj6.Validated

        Dim boxobj As TextBox
        Dim index As Integer

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        boxobj.Text = QuickMode(index - 1).Adjust.ToString("0.000")

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_StabilityMode_Aw_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtAwAdjust_StabilityMode_Aw1.Validating, TxtAwAdjust_StabilityMode_Aw2.Validating, _
        TxtAwAdjust_StabilityMode_Aw3.Validating, TxtAwAdjust_StabilityMode_Aw4.Validating, TxtAwAdjust_StabilityMode_Aw5.Validating, TxtAwAdjust_StabilityMode_Aw6.Validating

        Dim boxobj As TextBox
        Dim index As Integer
        Dim temp As Single

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        If IsNumeric(boxobj.Text) = True Then
            temp = CSng(boxobj.Text)
            If temp >= 0 And temp <= 1 Then
                ' Follows the same rules as the quick-mode Aw handler but stores into
                ' StabilityMode, the array that the stability Set and Calc handlers later refill
                ' from the boxes.
                StabilityMode(index - 1).Aw = temp
            Else
                DispMessage_Error_Aw_Range()
                e.Cancel = True
            End If
        Else
            If boxobj.Text <> "" Then
                e.Cancel = True  '空白で無く、かつ数値で無い場合
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_StabilityMode_Aw_Validated(sender As Object, e As System.EventArgs) Handles TxtAwAdjust_StabilityMode_Aw1.Validated, TxtAwAdjust_StabilityMode_Aw2.Validated, _
        TxtAwAdjust_StabilityMode_Aw3.Validated, TxtAwAdjust_StabilityMode_Aw4.Validated, TxtAwAdjust_StabilityMode_Aw5.Validated, TxtAwAdjust_StabilityMode_Aw6.Validated

        Dim boxobj As TextBox
        Dim index As Integer

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        boxobj.Text = StabilityMode(index - 1).Aw.ToString("0.000")

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_StabilityMode_Adj_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtAwAdjust_StabilityMode_Adj1.Validating, TxtAwAdjust_StabilityMode_Adj2.Validating, _
        TxtAwAdjust_StabilityMode_Adj3.Validating, TxtAwAdjust_StabilityMode_Adj4.Validating, TxtAwAdjust_StabilityMode_Adj5.Validating, TxtAwAdjust_StabilityMode_Adj6.Validating

        Dim boxobj As TextBox
        Dim index As Integer
        Dim temp As Single

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        If IsNumeric(boxobj.Text) = True Then
            temp = CSng(boxobj.Text)
            ' Uses the same -1 to 1 range as the quick-mode Adjust handler, stored in
            ' StabilityMode.
            If temp >= -1 And temp <= 1 Then
                StabilityMode(index - 1).Adjust = temp
            Else
                DispMessage_Error_Adj_Range()
                e.Cancel = True
            End If
        Else
            If boxobj.Text <> "" Then
                e.Cancel = True  '空白で無く、かつ数値で無い場合
            End If
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub TxtAwAdjust_StabilityMode_Adj_Validated(sender As Object, e As System.EventArgs) Handles TxtAwAdjust_StabilityMode_Adj1.Validated, TxtAwAdjust_StabilityMode_Adj2.Validated, _
        TxtAwAdjust_StabilityMode_Adj3.Validated, TxtAwAdjust_StabilityMode_Adj4.Validated, TxtAwAdjust_StabilityMode_Adj5.Validated, TxtAwAdjust_StabilityMode_Adj6.Validated

        Dim boxobj As TextBox
        Dim index As Integer

        boxobj = CType(sender, TextBox)
        index = CInt(boxobj.Name.Substring(boxobj.Name.Length - 1, 1))
        ' As with the Aw boxes, the text is rebuilt from the stored value, so an emptied box shows
        ' the last accepted Adjust.
        boxobj.Text = StabilityMode(index - 1).Adjust.ToString("0.000")

    End Sub


    '----------------------------------------------------------------------------------------------------------------------
    Private Sub Disp_MakerCellData()

        ' Shows the line types and the five coefficient entries of both tables; labels are
        ' numbered 1 to 5 while the arrays run 0 to 4. Each line type indexes LINE_TYPE directly,
        ' so it must be a valid index of that array.
        Dim i As Integer

        '直線タイプの表示
        LblQuickLineType.Text = LINE_TYPE(CellQuickLineType)

        '係数の表示
        For i = 1 To 5
            ' Aw gets 3 decimals and a, b get 5, the same resolution as the scaling applied when
            ' the tables are read from the device.
            LblQuickAw(i).Text = QuickModeCoefs(i - 1).Aw.ToString("0.000")
            LblQuickCoefs_a(i).Text = QuickModeCoefs(i - 1).a.ToString("0.00000")
            LblQuickCoefs_b(i).Text = QuickModeCoefs(i - 1).b.ToString("0.00000")
        Next

        LblStabilityLineType.Text = LINE_TYPE(CellStabilityLineType)
        For i = 1 To 5
            LblStabilityAw(i).Text = StabilityModeCoefs(i - 1).Aw.ToString("0.000")
            LblStabilityCoefs_a(i).Text = StabilityModeCoefs(i - 1).a.ToString("0.00000")
            LblStabilityCoefs_b(i).Text = StabilityModeCoefs(i - 1).b.ToString("0.00000")
        Next


    End Sub

    ''' <summary>
    ''' Looks up a label in GrpAwAdjust_QuickMode by name plus number; for example, index 3 gives
    ''' LblAwAdjust_QuickMode_Point3. Only the group's direct children are searched, and a name with
    ''' no match returns Nothing.
    ''' </summary>
    Private Function LblAwAdjust_QuickMode_Point(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblAwAdjust_QuickMode_Point" & Index.ToString
        Return GrpAwAdjust_QuickMode.Controls.Item(Name)

    End Function

    ''' <summary>
    ''' Uses the same name-plus-number lookup for the quick-mode Aw boxes; the Aw and Adj lookups
    ''' take the 1-based box number, not the array index.
    ''' </summary>
    Private Function TxtAwAdjust_QuickMode_Aw(ByVal Index As Integer) As TextBox
        Dim Name As String

        Name = "TxtAwAdjust_QuickMode_Aw" & Index.ToString
        Return GrpAwAdjust_QuickMode.Controls.Item(Name)

    End Function

    Private Function TxtAwAdjust_QuickMode_Adj(ByVal Index As Integer) As TextBox
        Dim Name As String

        Name = "TxtAwAdjust_QuickMode_Adj" & Index.ToString
        Return GrpAwAdjust_QuickMode.Controls.Item(Name)

    End Function

    Private Function LblAwAdjust_StabilityMode_Point(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblAwAdjust_StabilityMode_Point" & Index.ToString
        Return GrpAwAdjust_StabilityMode.Controls.Item(Name)

    End Function

    ''' <summary>
    ''' Called by the stability click handlers with numbers 1 to n+1. A number with no matching box
    ''' in the group gives Nothing, and reading .Text from it then fails.
    ''' </summary>
    Private Function TxtAwAdjust_StabilityMode_Aw(ByVal Index As Integer) As TextBox
        Dim Name As String

        Name = "TxtAwAdjust_StabilityMode_Aw" & Index.ToString
        Return GrpAwAdjust_StabilityMode.Controls.Item(Name)

    End Function

    Private Function TxtAwAdjust_StabilityMode_Adj(ByVal Index As Integer) As TextBox
        Dim Name As String

        Name = "TxtAwAdjust_StabilityMode_Adj" & Index.ToString
        Return GrpAwAdjust_StabilityMode.Controls.Item(Name)

    End Function

    ''' <summary>
    ''' The result-label lookups here and below search GrpCellCoefsQuick or GrpCellCoefsStability
    ''' and are called by Disp_MakerCellData with numbers 1 to 5.
    ''' </summary>
    Private Function LblQuickAw(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblQuickAw" & Index.ToString
        Return GrpCellCoefsQuick.Controls.Item(Name)

    End Function

    Private Function LblQuickCoefs_a(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblQuickCoefs_a" & Index.ToString
        Return GrpCellCoefsQuick.Controls.Item(Name)

    End Function

    Private Function LblQuickCoefs_b(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblQuickCoefs_b" & Index.ToString
        Return GrpCellCoefsQuick.Controls.Item(Name)

    End Function

    Private Function LblStabilityAw(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblStabilityAw" & Index.ToString
        Return GrpCellCoefsStability.Controls.Item(Name)

    End Function

    Private Function LblStabilityCoefs_a(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblStabilityCoefs_a" & Index.ToString
        Return GrpCellCoefsStability.Controls.Item(Name)

    End Function

    Private Function LblStabilityCoefs_b(ByVal Index As Integer) As Label
        Dim Name As String

        Name = "LblStabilityCoefs_b" & Index.ToString
        Return GrpCellCoefsStability.Controls.Item(Name)

    End Function


End Class
