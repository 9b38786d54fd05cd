' Drives a request-and-reply text protocol with a measuring device over a USB link handled through
' the FTD2XX wrapper. Comm_DeviceCheck opens and configures the port, each Send_ function formats
' one command, and each Comm_ function pairs a Send_ call with GetReceiveData and turns the
' reply's status character into an EnumCOMM_RESPONSE. SendCommand frames the text as CHR_STX,
' command, CHR_ETX, check characters from CalcBcc, then CHR_EOT. Before sending, it empties the
' module's receive buffers so the next completed frame belongs to that command. GetReceiveData
' polls Usb.Receive and feeds chunks to CommReceive until a frame spanning CHR_STX to CHR_EOT is
' cut out, bounded by FrmMain.TmrCommTimeout and the shared CommTimeoutFlag and CommCancelFlag.
' Writes too large for one frame are split into numbered sub-commands (WHC:0 to 3, WCD:0 to 4)
' sent in order, stopping at the first failure.
Option Strict On
Option Explicit On

Imports CALRORIX.FTD2XX

''' <summary>
''' Every exchange shares one set of module-level buffers and flags. GetReceiveData runs DoEvents
''' while waiting, and a second Send_ call made from a UI handler during that wait would clear the
''' buffers the first wait is filling.
''' </summary>
Friend Module Comm

#Region "受信パラメータ"
    ''' <summary>受信データ</summary>
    Private ReceiveData As String

    ''' <summary>受信時のバッファデータ</summary>
    Private ReceiveBuff As String
#End Region

    ''' <summary>
    ''' Holds every chunk received since the last SendCommand, appended by CommReceive and never cut
    ''' into frames; SendCommand empties it before each transmission.
    ''' </summary>
    Private AllReceiveData As String
    ''' <summary>
    ''' Holds the result of Usb_GetDeviceCount from the most recent Comm_DeviceCheck; zero makes
    ''' that check fail before any open is tried.
    ''' </summary>
    Private myUsbDeviceCount As Integer
    Public CommPortErrFlag As Boolean
    Public CommErrorFlag As Boolean
    ''' <summary>
    ''' StartCommTimeoutTimer clears this each time the timer is armed, and GetReceiveData stops
    ''' waiting once it reads True; nothing in this module sets it True.
    ''' </summary>
    Public CommTimeoutFlag As Boolean
    ''' <summary>
    ''' GetReceiveData clears this at the start of each wait. Once True, it ends the wait and turns
    ''' a failed USB read into COMM_RES_CANCEL instead of an I/O error; this module never sets it
    ''' True.
    ''' </summary>
    Public CommCancelFlag As Boolean

    ''' <summary>USBデバイスをオープンする</summary>
    ''' <returns>FT_RESULT_t</returns>
    Public Function Comm_DeviceCheck() As FT_RESULT_t
        ' The result is an FT_RESULT_t code from the USB layer, not an EnumCOMM_RESPONSE, so
        ' callers compare it against FT_OK. No device gives FT_IO_ERROR with no open attempt; a
        ' failed open returns the open status; a failed configuration returns the configuration
        ' status.
        Dim RetVal As FT_RESULT_t

        ' USBデバイスの検索
        myUsbDeviceCount = Usb_GetDeviceCount()
        ' With zero devices there is nothing to open, so the message is shown and FT_IO_ERROR is
        ' reported directly.
        If myUsbDeviceCount = 0 Then
            ' USBデバイスなし
            Call DispMessage_Error_UsbDeviceNone()
            RetVal = FT_RESULT_t.FT_IO_ERROR
            Return RetVal
        End If

        ' USBデバイスのオープン
        RetVal = CType(Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME), FT_RESULT_t)
        ' The device is opened by matching its description against USB_DEVICE_NAME. Only a
        ' successful open leads on to setting 115200 baud, no parity, 8 data bits and 1 stop bit,
        ' so configuration never runs on an unopened handle.
        If RetVal <> FT_RESULT_t.FT_OK Then
            Call DispMessage_Error_UsbDeviceNone()
        Else
            ' USB通信の設定
            RetVal = CType(Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_115200,
                                         enumUSB_CONFIG_PARITY.PARITY_NONE,
                                         enumUSB_CONFIG_DATA_BITS.DATA_8,
                                         enumUSB_CONFIG_STOP_BITS.STOP_1),
                                         FT_RESULT_t)
            ' A configuration failure after a good open shows the no-response message rather than
            ' the no-device one. The handle opened above is left as it is.
            If RetVal <> FT_RESULT_t.FT_OK Then
                Call DispMessage_Error_NoResponse()
                Return RetVal
            End If
        End If

        ' Reached with FT_OK when both open and configuration succeed, or with the open status
        ' when the open failed.
        Return RetVal

    End Function

    ''' <summary>
    ''' Sends RID: and waits for the reply frame, which is handed back through rdt;
    ''' COMM_RECEIVEDATA_TIMEOUT bounds the silence allowed. Every Comm_ wrapper below has this same
    ''' shape and differs only in the Send_ call and the timeout, so the notes here hold for all of
    ''' them.
    ''' </summary>
    Public Function Comm_RID(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RID: (ID Request )
        RetVal = Send_RID()
        ' RetVal first holds the USB send status, an FT_RESULT_t compared as Integer. It is then
        ' reused for the EnumCOMM_RESPONSE value returned by GetReceiveData.
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' rdt starts with CHR_STX because CommReceive cuts the frame from that character,
                ' so index 1 is the device's status digit. A reply whose second character is 0
                ' yields the member whose value is 0; a non-digit there makes CInt throw.
                Comm_RID = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                ' Any receive result other than OK is folded into COMM_RES_TIMEOUT here, whether
                ' it was a timeout, a cancel or an I/O error. A caller cannot tell these apart
                ' from the return value.
                Comm_RID = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            ' A send that failed with FT_IO_ERROR skips the receive wait entirely, and rdt is left
            ' untouched on this path.
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            ' Any other send status that is not OK is reported as a timeout, again with no wait
            ' for a reply.
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        ' Only the path that sent successfully gets here; the function name serves as the result
        ' variable set in the branches above.
        Return Comm_RID

    End Function

    ''' <summary>
    ''' Loads log file number Index. Send_RLF pads it to three digits, so 7 goes out as RLF:007.
    ''' </summary>
    Public Function Comm_RLF(ByVal Index As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RLF: No. (Load File)
        RetVal = Send_RLF(Index)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RLF = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RLF = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RLF

    End Function

    ''' <summary>
    ''' Waits with COMM_LOG_ERASE_TIMEOUT rather than COMM_RECEIVEDATA_TIMEOUT. As in every wrapper,
    ''' the timer restarts on each received chunk, so the value bounds silence before or between
    ''' chunks, not the whole transfer.
    ''' </summary>
    Public Function Comm_ELF(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send ELF: (Erase File)
        RetVal = Send_ELF()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_LOG_ERASE_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_ELF = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_ELF = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_ELF

    End Function

    ''' <summary>
    ''' Requests log LogFileNo with three-digit padding as in RLF and waits with
    ''' COMM_LOG_DATA_RECEIVE_TIMEOUT. The whole log must arrive as one STX-to-EOT frame; while it
    ''' streams in, CommReceive keeps LogDataGetCount updated from the growing buffer length.
    ''' </summary>
    Public Function Comm_RLG(ByVal LogFileNo As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RLG: No. (Load Log)
        RetVal = Send_RLG(LogFileNo)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_LOG_DATA_RECEIVE_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RLG = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RLG = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RLG

    End Function

    ''' <summary>
    ''' Reads the device clock. Apart from the status digit, the reply in rdt is returned unparsed.
    ''' </summary>
    Public Function Comm_RCL(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RCL: (Read Clock)
        RetVal = Send_RCL()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RCL = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RCL = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RCL

    End Function

    ''' <summary>
    ''' Writes the PC's current local time to the device. The wait uses a fixed 10000 ms inactivity
    ''' limit instead of one of the shared timeout constants.
    ''' </summary>
    Public Function Comm_WCL(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCL: 計測器のRTCに現在時刻を書き込む
        RetVal = Send_WCL()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, 10000)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCL = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCL = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCL

    End Function

    ''' <summary>
    ''' mode is sent as plain digits with no padding, so 3 goes out as HCI:3.
    ''' </summary>
    Public Function Comm_HCI(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send HCI: (Hidden Command Invoke)
        RetVal = Send_HCI(mode)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_HCI = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_HCI = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_HCI

    End Function

    ''' <summary>
    ''' Same exchange shape as Comm_RMM under a different command word; mode is sent unpadded, e.g.
    ''' RMH:1.
    ''' </summary>
    Public Function Comm_RMH(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RMH: Mode (read the cell's Aw)
        RetVal = Send_RMH(mode)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RMH = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RMH = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RMH

    End Function

    ''' <summary>
    ''' Runs the four WHC sub-commands in the fixed order 0, 1, 2, 3 and returns the first result
    ''' that is not COMM_RES_OK, so a failure at step 1 means steps 2 and 3 are never sent. rdt ends
    ''' with whatever the last executed step left in it. comment and name are passed on by value, so
    ''' the caller's strings never change.
    ''' </summary>
    Public Function Comm_WHC(ByVal setdt As ClsSetData, ByVal coefs() As AwAdjustCoefs_t, ByRef comment As String, ByRef name As String,
                             ByRef rdt As String) As EnumCOMM_RESPONSE      ' No.100 4/5  2021.12.08 INSERT
        Dim RetVal As EnumCOMM_RESPONSE

        ' Send WHC:0 (Write Hidden Command Data Serial)
        RetVal = Comm_WHC0(setdt, rdt)      ' No.100 4/5  2021.12.08 INSERT
        ' A later step runs only when the previous one returned COMM_RES_OK. That requires the
        ' device's own status digit to be the OK value, not just a reply arriving.
        If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' Send WHC:1 (Write Hidden Command Data Coefs)
            RetVal = Comm_WHC1(setdt, coefs, rdt)      ' No.100 4/5  2021.12.08 INSERT
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' Send WHC:2 (Write Hidden Command Data Comment, Name)
                RetVal = Comm_WHC2(comment, name, rdt)
                If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    ' Send WHC:3 (Write Hidden Command Data Std Aw)
                    RetVal = Comm_WHC3(setdt, rdt)      ' No.100 4/5  2021.12.08 INSERT
                End If
            End If
        End If

        Return RetVal

    End Function

    ''' <summary>
    ''' Sends the serial-number step (WHC:0) from setdt.SerialNo and maps the reply like every other
    ''' wrapper.
    ''' </summary>
    Private Function Comm_WHC0(ByVal setdt As ClsSetData, ByRef rdt As String) As EnumCOMM_RESPONSE        ' No.100 4/5  2021.12.08 INSERT
        Dim RetVal As Integer

        ' Send WHC:0 (Write Hidden Command Data Serial)
        RetVal = Send_WHC0(setdt)      ' No.100 4/5  2021.12.08 INSERT
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WHC0 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WHC0 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WHC0

    End Function

    ''' <summary>
    ''' Sends the mode, line type and coefficient step (WHC:1). coefs must have entries at indices 1
    ''' and 2, which Send_WHC1 reads.
    ''' </summary>
    Private Function Comm_WHC1(ByVal setdt As ClsSetData, ByVal coefs() As AwAdjustCoefs_t, ByRef rdt As String) As EnumCOMM_RESPONSE      ' No.100 4/5  2021.12.08 INSERT
        Dim RetVal As Integer

        ' Send WHC:1 (Write Hidden Command Data Coefs)
        RetVal = Send_WHC1(setdt, coefs)     ' No.100 4/5  2021.12.08 INSERT
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WHC1 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WHC1 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WHC1

    End Function

    ''' <summary>
    ''' Sends the comment and name step (WHC:2); Send_WHC2 pads both strings to 16 characters.
    ''' </summary>
    Private Function Comm_WHC2(ByVal comment As String, ByVal name As String, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WHC:2 (Write Hidden Command Data Comment)
        RetVal = Send_WHC2(comment, name)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WHC2 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WHC2 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WHC2

    End Function

    ''' <summary>
    ''' Sends the three standard Aw values of setdt as the final step (WHC:3).
    ''' </summary>
    Private Function Comm_WHC3(ByVal setdt As ClsSetData, ByRef rdt As String) As EnumCOMM_RESPONSE     ' No.100 4/5  2021.12.08 INSERT
        Dim RetVal As Integer

        ' Send WHC:3 (Write Hidden Command Data Std Aw)
        RetVal = Send_WHC3(setdt)      ' No.100 4/5  2021.12.08 INSERT
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WHC3 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WHC3 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WHC3

    End Function

    ''' <summary>
    ''' Forwards the measure-mode settings to Send_WMM, which scales range by 10000 and zero-pads
    ''' all four fields.
    ''' </summary>
    Public Function Comm_WMM(ByVal mode As Integer, ByVal time As Integer, ByVal range As Single, ByVal interval As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WMM: Mode, Time, Range, Interval (Write Measure Mode)
        RetVal = Send_WMM(mode, time, range, interval)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WMM = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WMM = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WMM

    End Function

    ''' <summary>
    ''' Send_WCA scales min and max by 1000, so only values from 0 to 9.999 keep four digits; 0.25
    ''' and 0.95 go out as WCA:0250,0950.
    ''' </summary>
    Public Function Comm_WCA(ByVal min As Single, ByVal max As Single, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCA: Min, Max (calibration coefficient alarm range)
        RetVal = Send_WCA(min, max)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCA

    End Function

    ''' <summary>
    ''' Send_WCT scales range by 10, so 2.5 becomes 25 and goes out as WCT:0025.
    ''' </summary>
    Public Function Comm_WCT(ByVal range As Single, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCT: Range (cell temperature monitor range)
        RetVal = Send_WCT(range)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCT = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCT = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCT

    End Function

    ''' <summary>
    ''' Reads the normal-analysis data; the full reply stays in rdt for the caller to parse.
    ''' </summary>
    Public Function Comm_RNA(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RNA: (Read Normal Analyze)
        RetVal = Send_RNA()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RNA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RNA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RNA

    End Function

    ''' <summary>
    ''' Writes type plus five coefficient entries. coefs must hold indices 0 to 4 because Send_WNA
    ''' reads all five.
    ''' </summary>
    Public Function Comm_WNA(ByVal type As Integer, ByVal coefs() As AwAdjustCoefs_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WNA: (Write Normal Analyze)
        RetVal = Send_WNA(type, coefs)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WNA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WNA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WNA

    End Function

    ''' <summary>
    ''' Counterpart of Comm_RNA for the trim data, with the same timeout and result mapping.
    ''' </summary>
    Public Function Comm_RTA(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RTA: (Read Trim Analyze)
        RetVal = Send_RTA()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RTA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RTA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RTA

    End Function

    ''' <summary>
    ''' Counterpart of Comm_WNA. Send_WTA builds the same field layout under the WTA word, so coefs
    ''' again needs indices 0 to 4.
    ''' </summary>
    Public Function Comm_WTA(ByVal type As Integer, ByVal coefs() As AwAdjustCoefs_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WTA: (Write Trim Analyze)
        RetVal = Send_WTA(type, coefs)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WTA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WTA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WTA

    End Function

    ''' <summary>
    ''' Reads the cell status; the command has no arguments.
    ''' </summary>
    Public Function Comm_RCS(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RCS: (read the cell's status)
        RetVal = Send_RCS()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RCS = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RCS = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RCS

    End Function

    ''' <summary>
    ''' mode is sent unpadded as RMM: followed by its digits.
    ''' </summary>
    Public Function Comm_RMM(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RMM: Mode (read the cell's Aw, temperatures and humidity)
        RetVal = Send_RMM(mode)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RMM = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RMM = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RMM

    End Function

    ''' <summary>
    ''' Reads the cell data block; writing it back is split across the five WCD steps of Comm_WCD.
    ''' </summary>
    Public Function Comm_RCD(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RCD: (Read Cell Data)
        RetVal = Send_RCD()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RCD = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RCD = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RCD

    End Function


    ''' <summary>
    ''' Writes one UserCellData_t in five ordered steps: serial (0), quick coefficients (1),
    ''' stability coefficients (2), times with comment and name (3), then standard Aw values (4). It
    ''' returns the first result that is not COMM_RES_OK. No step is repeated or undone here, so a
    ''' failure at step 2 leaves steps 0 and 1 already sent.
    ''' </summary>
    Public Function Comm_WCD(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As EnumCOMM_RESPONSE

        ' No.100 3/5  2021.12.08 ADD START
        ' Send WCD:0 (Write Cell Data Serial)
        RetVal = Comm_WCD0(celldata, rdt)
        ' The serial step must succeed before any coefficient data is sent.
        If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' No.100 3/5  2021.12.08 ADD END
            ' Send WCD:1 (Write Cell Data Quick Coefs)
            RetVal = Comm_WCD1(celldata, rdt)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' Send WCD:2 (Write Cell Data Stability Coefs)
                RetVal = Comm_WCD2(celldata, rdt)
                If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                    ' Send WCD:3 (Write Cell Data Comment, Name)
                    RetVal = Comm_WCD3(celldata, rdt)
                    If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                        ' Send WCD:4 (Write Cell Data Quick Std Aw, Stability Std Aw)
                        RetVal = Comm_WCD4(celldata, rdt)
                    End If
                End If
            End If
        End If      ' No.100 3/5  2021.12.08 ADD 

        Return RetVal

    End Function

    ''' <summary>
    ''' Serial-number step; Send_WCD0 formats the value with SERIAL_NO_FORMAT.
    ''' </summary>
    Private Function Comm_WCD0(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE      ' No.100 3/5  2021.12.08 INSERT
        Dim RetVal As Integer

        ' Send WCD:0 (Write Cell Data Serial)
        RetVal = Send_WCD0(celldata)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCD0 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCD0 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCD0

    End Function

    ''' <summary>
    ''' Quick line type and coefficients; Send_WCD1 reads Quick_Coefs(0) and (1).
    ''' </summary>
    Private Function Comm_WCD1(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCD:1 (Write Cell Data Quick Coefs)
        RetVal = Send_WCD1(celldata)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCD1 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCD1 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCD1

    End Function

    ''' <summary>
    ''' Stability line type and coefficients, taken from Stability_Coefs(0) and (1).
    ''' </summary>
    Private Function Comm_WCD2(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCD:2 (Write Cell Data Stability Coefs)
        RetVal = Send_WCD2(celldata)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCD2 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCD2 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCD2

    End Function

    ''' <summary>
    ''' Besides comment and name, Send_WCD3 carries the 5-minute value, the measure time and the
    ''' response-time adjustment ahead of them.
    ''' </summary>
    Private Function Comm_WCD3(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCD:3 (Write Cell Data Comment, Name)
        RetVal = Send_WCD3(celldata)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCD3 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCD3 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCD3

    End Function

    ''' <summary>
    ''' Final step: three quick and three stability standard Aw values, each scaled by 1000.
    ''' </summary>
    Private Function Comm_WCD4(ByVal celldata As UserCellData_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WCD:4 (Write Cell Data Quick Std Aw, Stability Std Aw)
        RetVal = Send_WCD4(celldata)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WCD4 = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WCD4 = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WCD4

    End Function

    ''' <summary>
    ''' Sends the response-time calibration triple; Send_WRA formats the signed and unsigned fields
    ''' differently.
    ''' </summary>
    Public Function Comm_WRA(ByVal value As ResponseTimeCalValue_t, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WRA: (Write Responce Time Adjust)
        RetVal = Send_WRA(value)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WRA = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WRA = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WRA

    End Function

    ''' <summary>
    ''' Reads the Aw display digit setting.
    ''' </summary>
    Public Function Comm_RAF(ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send RAF: (Read Aw Display Digit)
        RetVal = Send_RAF()
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_RAF = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_RAF = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_RAF

    End Function

    ''' <summary>
    ''' digit is sent as plain unpadded digits, so 3 gives WAF:3.
    ''' </summary>
    Public Function Comm_WAF(ByVal digit As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send WAF: (Write Aw Display Digit)
        RetVal = Send_WAF(digit)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_WAF = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_WAF = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_WAF

    End Function

    ''' <summary>
    ''' The three flags go out as 0 or 1 in the order q_span, s_span, adj.
    ''' </summary>
    Public Function Comm_SCI(ByVal q_span As Boolean, ByVal s_span As Boolean, ByVal adj As Boolean, ByRef rdt As String) As EnumCOMM_RESPONSE
        Dim RetVal As Integer

        ' Send SCI: Q, S, Adjust
        RetVal = Send_SCI(q_span, s_span, adj)
        If RetVal = FT_RESULT_t.FT_OK Then
            ' Receive Data Get
            RetVal = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
            If RetVal = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Comm_SCI = CType(CInt(rdt.Substring(1, 1)), EnumCOMM_RESPONSE)
            Else
                Comm_SCI = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            End If
        ElseIf RetVal = FT_RESULT_t.FT_IO_ERROR Then
            Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
        Else
            Return EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
        End If

        Return Comm_SCI

    End Function

    ''' <summary>
    ''' Commands without arguments are sent as the bare word and colon; SendCommand adds the
    ''' framing.
    ''' </summary>
    Public Function Send_RID() As Integer
        Dim SendStr As String = "RID:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RLF(ByVal No As Integer) As Integer
        Dim SendStr As String

        ' ToString("000") pads to at least three digits: 5 gives RLF:005 and 42 gives RLF:042.
        ' Values of 1000 or more widen the field.
        SendStr = String.Format("RLF:{0}", No.ToString("000"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_ELF() As Integer
        Dim SendStr As String = "ELF:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RLG(ByVal No As Integer) As Integer
        Dim SendStr As String

        ' Uses the same three-digit padding as RLF, so log 12 goes out as RLG:012.
        SendStr = String.Format("RLG:{0}", No.ToString("000"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RCL() As Integer
        Dim SendStr As String = "RCL:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCL() As Integer
        Dim SendStr As String

        ' Now is local time. The yyyyMMddHHmmss pattern gives 14 digits, from four-digit year down
        ' to seconds on a 24-hour clock, with no separators.
        SendStr = String.Format("WCL:{0}", Now.ToString("yyyyMMddHHmmss"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_HCI(ByVal mode As Integer) As Integer
        Dim SendStr As String

        SendStr = String.Format("HCI:{0}", mode.ToString())
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RMH(ByVal mode As Integer) As Integer
        Dim SendStr As String

        SendStr = String.Format("RMH:{0}", mode.ToString())
        Return SendCommand(SendStr)

    End Function

    ''' <summary>
    ''' Builds the whole hidden-command write as one frame: mode, serial, line type, two coefficient
    ''' triples, then comment and name. It takes its data as separate arguments rather than a
    ''' ClsSetData. The numbered Send_WHC0 to Send_WHC3 spread these kinds of fields over four
    ''' frames and add the standard Aw values.
    ''' </summary>
    Public Function Send_WHC(ByVal mode As Integer, ByVal line_type As Integer, ByVal coefs() As AwAdjustCoefs_t, ByVal serial As Decimal,
                             ByVal comment As String, ByVal name As String) As Integer
        Dim SendStr As String
        Dim aw As Integer
        Dim A As Single
        Dim B As Single
        Dim i As Integer

        SendStr = "WHC:"

        ' Mode, Serial
        SendStr = SendStr & String.Format("{0},{1},{2}", mode.ToString(), serial.ToString(SERIAL_NO_FORMAT), line_type.ToString())

        ' CoefsA, CoefsBh, CoefsBl
        For i = 1 To 2
            ' Aw is scaled by 1000 and rounded by CInt, which rounds halves to the even integer;
            ' 0.753 becomes 753 and goes out as 0753. Only indices 1 and 2 of coefs are read, so
            ' the array needs at least three entries and index 0 is ignored.
            aw = CInt(coefs(i).Aw * 1000)
            A = coefs(i).a
            B = coefs(i).b

            ' Each pass appends ,Aw,A,B, with A and B rendered by GetHexString.
            SendStr = SendStr & String.Format(",{0},{1},{2}",
                                              aw.ToString("0000"),
                                              GetHexString(A),
                                              GetHexString(B))
        Next i

        ' Comment, Name
        SendStr = SendStr & String.Format(",{0},{1}", comment.PadRight(16), name.PadRight(16))

        ' The comment and name appended above are padded with spaces to 16 characters each.
        ' PadRight never truncates, so longer text is sent whole and widens the frame.
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WHC0(ByVal setdt As ClsSetData) As Integer        ' No.100 4/5  2021.12.08 INSERT
        Dim SendStr As String

        ' The sub-command number follows the colon directly, and every later field starts with a
        ' comma, giving WHC:0,<serial>.
        SendStr = "WHC:0"

        ' Serial
        SendStr = SendStr & String.Format(",{0}", setdt.SerialNo.ToString(SERIAL_NO_FORMAT))

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WHC1(ByVal setdt As ClsSetData, ByVal coefs() As AwAdjustCoefs_t) As Integer      ' No.100 4/5  2021.12.08 INSERT
        Dim SendStr As String
        Dim aw As Integer
        Dim A As Single
        Dim B As Single
        Dim i As Integer

        ' CalMode and Aw_LineType come first, so the frame reads
        ' WHC:1,mode,linetype,Aw,A,B,Aw,A,B.
        SendStr = "WHC:1"

        ' Mode, Line Type
        SendStr = SendStr & String.Format(",{0},{1}", setdt.CalMode.ToString(), setdt.Aw_LineType.ToString())      ' No.100 4/5  2021.12.08 INSERT

        ' CoefsA, CoefsBh, CoefsBl
        For i = 1 To 2
            ' Uses the same scaling and indices as Send_WHC: only coefs(1) and coefs(2), each Aw
            ' times 1000 as four digits.
            aw = CInt(coefs(i).Aw * 1000)
            A = coefs(i).a
            B = coefs(i).b

            SendStr = SendStr & String.Format(",{0},{1},{2}",
                                              aw.ToString("0000"),
                                              GetHexString(A),
                                              GetHexString(B))
        Next i

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WHC2(ByVal comment As String, ByVal name As String) As Integer
        Dim SendStr As String

        ' Comment and name are both padded with spaces to 16 characters; longer strings are not
        ' cut.
        SendStr = "WHC:2"

        ' Comment, Name
        SendStr = SendStr & String.Format(",{0},{1}", comment.PadRight(16), name.PadRight(16))

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WHC3(ByVal setdt As ClsSetData) As Integer        ' No.100 4/5  2021.12.08 INSERT
        Dim SendStr As String
        ' The upper bound of 3 lets indices 1 to 3 match setdt.StdAw(1) to (3); slot 0 is never
        ' filled or sent.
        Dim StdAw(3) As Integer
        Dim i As Integer

        SendStr = "WHC:3"

        ' Std Aw
        For i = 1 To 3
            ' For example, 0.113 becomes 113 and is sent as 0113; values of 10 or more need five
            ' digits.
            StdAw(i) = CInt(setdt.StdAw(i) * 1000)      ' No.100 4/5  2021.12.08 INSERT
        Next i

        ' CalMode comes before the three values, giving WHC:3,mode,a,b,c.
        SendStr = SendStr & String.Format(",{0},{1},{2},{3}", setdt.CalMode.ToString(), StdAw(1).ToString("0000"),
                                          StdAw(2).ToString("0000"), StdAw(3).ToString("0000"))

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WMM(ByVal mode As Integer, ByVal time As Integer, ByVal range As Single, ByVal interval As Integer) As Integer
        Dim SendStr As String
        Dim rng As Integer

        ' range is scaled by 10000 and rounded, so 0.0005 gives 5, sent as 00005. With mode 1,
        ' time 30 and interval 60, the frame is WMM:1,030,00005,060.
        rng = CInt(range * 10000)

        SendStr = String.Format("WMM:{0},{1},{2},{3}", mode.ToString("0"), time.ToString("000"), rng.ToString("00000"), interval.ToString("000"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCA(ByVal min As Single, ByVal max As Single) As Integer
        Dim SendStr As String
        Dim _min As Integer
        Dim _max As Integer

        ' Both limits are scaled by 1000, so min 0.25 and max 0.95 give WCA:0250,0950.
        _min = CInt(min * 1000)
        _max = CInt(max * 1000)

        SendStr = String.Format("WCA:{0},{1}", _min.ToString("0000"), _max.ToString("0000"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCT(ByVal range As Single) As Integer
        Dim SendStr As String
        Dim rng As Integer

        ' 10.0! is a Single literal, so the product stays Single until CInt rounds it; 2.5 gives
        ' 25, sent as WCT:0025.
        rng = CInt(range * 10.0!)

        SendStr = String.Format("WCT:{0}", rng.ToString("0000"))
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RNA() As Integer
        Dim SendStr As String = "RNA:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WNA(ByVal type As Integer, ByVal coefs() As AwAdjustCoefs_t) As Integer
        Dim SendStr As String
        Dim Aw As Integer
        Dim i As Integer

        ' type follows the colon directly, and each of the five coefficient entries then adds
        ' ,Aw,A,B.
        SendStr = String.Format("WNA:{0}", type.ToString())

        ' Unlike the WHC and WCD builders, this loop starts at index 0 and reads five entries.
        ' coefs therefore needs indices 0 to 4, and a shorter array throws
        ' IndexOutOfRangeException.
        For i = 0 To 4
            Aw = CInt(coefs(i).Aw * 1000)

            SendStr = SendStr & "," & Aw.ToString("0000")
            SendStr = SendStr & "," & GetHexString(coefs(i).a)
            SendStr = SendStr & "," & GetHexString(coefs(i).b)
        Next

        Return SendCommand(SendStr)

    End Function

    Public Function Send_RTA() As Integer
        Dim SendStr As String = "RTA:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WTA(ByVal type As Integer, ByVal coefs() As AwAdjustCoefs_t) As Integer
        Dim SendStr As String
        Dim Aw As Integer
        Dim i As Integer

        ' Same layout as Send_WNA: WTA:type followed by five ,Aw,A,B triples.
        SendStr = "WTA:"
        SendStr = SendStr & type.ToString()

        For i = 0 To 4
            Aw = CInt(coefs(i).Aw * 1000)

            SendStr = SendStr & "," & Aw.ToString("0000")
            SendStr = SendStr & "," & GetHexString(coefs(i).a)
            SendStr = SendStr & "," & GetHexString(coefs(i).b)
        Next

        Return SendCommand(SendStr)

    End Function

    Public Function Send_RCS() As Integer
        Dim SendStr As String = "RCS:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RMM(ByVal mode As Integer) As Integer
        Dim SendStr As String

        SendStr = String.Format("RMM:{0}", mode.ToString())
        Return SendCommand(SendStr)

    End Function

    Public Function Send_RCD() As Integer
        Dim SendStr As String = "RCD:"
        Return SendCommand(SendStr)

    End Function


    ' No.100 3/5  2021.12.08 ADD START
    Public Function Send_WCD0(ByVal celldata As UserCellData_t) As Integer
        Dim SendStr As String

        ' The serial number uses the same SERIAL_NO_FORMAT as Send_WHC0, giving WCD:0,<serial>.
        SendStr = String.Format("WCD:0,{0}", celldata.SerialNo.ToString(SERIAL_NO_FORMAT))

        Return SendCommand(SendStr)

    End Function
    ' No.100 3/5  2021.12.08 ADD END

    Public Function Send_WCD1(ByVal celldata As UserCellData_t) As Integer
        Dim SendStr As String
        Dim aw As Integer
        Dim A As Single
        Dim B As Single
        Dim i As Integer

        SendStr = "WCD:1"

        ' Quick Line Type
        SendStr = SendStr & String.Format(",{0}", celldata.Quick_LineType.ToString())    ' No.100 3/5  2021.12.08 MDF

        ' Quick Coefs
        For i = 1 To 2
            ' The loop counts 1 to 2 but reads i - 1, so Quick_Coefs(0) and (1) are sent. The WHC
            ' builders instead read indices 1 and 2 of their array.
            aw = CInt(celldata.Quick_Coefs(i - 1).Aw * 1000)
            A = celldata.Quick_Coefs(i - 1).a
            B = celldata.Quick_Coefs(i - 1).b

            SendStr = SendStr & String.Format(",{0},{1},{2}",
                                              aw.ToString("0000"),
                                              GetHexString(A),
                                              GetHexString(B))
        Next i

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCD2(ByVal celldata As UserCellData_t) As Integer
        Dim SendStr As String
        Dim aw As Integer
        Dim A As Single
        Dim B As Single
        Dim i As Integer

        SendStr = "WCD:2"

        ' Stability Line Type
        SendStr = SendStr & String.Format(",{0}", celldata.Stability_LineType.ToString())    ' No.100 3/5  2021.12.08 MDF

        ' Stability Coefs
        For i = 1 To 2
            ' Uses the same zero-based reads as Send_WCD1, on Stability_Coefs(0) and (1).
            aw = CInt(celldata.Stability_Coefs(i - 1).Aw * 1000)
            A = celldata.Stability_Coefs(i - 1).a
            B = celldata.Stability_Coefs(i - 1).b

            SendStr = SendStr & String.Format(",{0},{1},{2}",
                                              aw.ToString("0000"),
                                              GetHexString(A),
                                              GetHexString(B))
        Next i

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCD3(ByVal celldata As UserCellData_t) As Integer
        Dim SendStr As String
        Dim measure5minValue As Integer
        Dim measureTime As Integer
        Dim adjTime As Integer


        SendStr = "WCD:3"

        ' All three times are scaled by 1000 and rounded. The " 0000" format prints a space then
        ' four digits, so 1.5 becomes 1500 and is sent as " 1500".
        measure5minValue = CInt(celldata.Measure5MinValue * 1000)
        measureTime = CInt(celldata.MeasureTimeValue * 1000)
        ' The two-section " 0000;-0000" puts a minus sign where the space would be for negative
        ' values. So -0.25 becomes -250 and is sent as "-0250", and the field stays five
        ' characters wide either way.
        adjTime = CInt(celldata.ResponseTimeAdjValue * 1000)

        ' 5min Value, Measure Time, Adjust Time, Comment, Name
        SendStr = SendStr & String.Format(",{0},{1},{2},{3},{4}",
                                          measure5minValue.ToString(" 0000"),           ' No.65  4/5  2021.10.27 INSERT
                                          measureTime.ToString(" 0000"),                ' No.65  4/5  2021.10.27 INSERT
                                          adjTime.ToString(" 0000;-0000"),              ' No.65  4/5  2021.10.27 INSERT
                                         celldata.Comment.PadRight(16),
                                         celldata.OperatorName.PadRight(16))

        ' Comment and OperatorName are padded to 16 characters after the three numeric fields;
        ' longer text is sent uncut.
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WCD4(ByVal celldata As UserCellData_t) As Integer
        Dim SendStr As String
        ' The upper bound of 3 gives slots 0 to 3, but only 1 to 3 are filled and sent, matching
        ' the one-based Quick_StdAw and Stability_StdAw reads.
        Dim quickStdAw(3) As Integer
        Dim stabilityStdAw(3) As Integer
        Dim i As Integer

        SendStr = "WCD:4"

        ' Quick Std Aw
        For i = 1 To 3
            quickStdAw(i) = CInt(celldata.Quick_StdAw(i) * 1000)
        Next i

        ' Stability Std Aw
        For i = 1 To 3
            stabilityStdAw(i) = CInt(celldata.Stability_StdAw(i) * 1000)
        Next i

        ' Quick values precede stability values: WCD:4,q1,q2,q3,s1,s2,s3, each four digits.
        SendStr = SendStr & String.Format(",{0},{1},{2},{3},{4},{5}",
                                           quickStdAw(1).ToString("0000"),
                                           quickStdAw(2).ToString("0000"),
                                           quickStdAw(3).ToString("0000"),
                                           stabilityStdAw(1).ToString("0000"),
                                           stabilityStdAw(2).ToString("0000"),
                                           stabilityStdAw(3).ToString("0000"))

        Return SendCommand(SendStr)

    End Function

    Public Function Send_WRA(ByVal value As ResponseTimeCalValue_t) As Integer     ' No.63  4/5  2021.10.28 MDF
        Dim SendStr As String
        ' Four slots are allocated, and only 0 to 2 are used.
        Dim result(3) As Integer

        SendStr = "WRA:"

        ' Each value is scaled by 1000 and rounded, so 0.8 becomes 800.
        result(0) = CInt(value.Measure5MinValue * 1000)
        result(1) = CInt(value.MeasureTimeValue * 1000)
        result(2) = CInt(value.AdjValue * 1000)

        ' The first field follows the colon with no comma. The first two fields use " 0000", a
        ' space then four digits. The adjustment uses " 0000;-0000", so -0.012 becomes -12 and
        ' goes out as -0012.
        SendStr = SendStr & result(0).ToString(" 0000")       ' No.63  4/5  2021.10.28 MDF
        SendStr = SendStr & "," & result(1).ToString(" 0000")       ' No.63  4/5  2021.10.28 MDF
        SendStr = SendStr & "," & result(2).ToString(" 0000;-0000")     ' No.156 MDF

        Return SendCommand(SendStr)

    End Function

    Public Function Send_RAF() As Integer
        Dim SendStr As String = "RAF:"
        Return SendCommand(SendStr)

    End Function

    Public Function Send_WAF(ByVal digit As Integer) As Integer
        Dim SendStr As String

        SendStr = String.Format("WAF:{0}", digit.ToString())
        Return SendCommand(SendStr)

    End Function

    Public Function Send_SCI(ByVal bqSpan As Boolean, ByVal bsSpan As Boolean, ByVal bAdj As Boolean) As Integer
        Dim SendStr As String
        Dim qspan As Integer = 0
        Dim sspan As Integer = 0
        Dim adj As Integer = 0

        SendStr = "SCI:"

        ' Each flag becomes 1 when True and stays 0 otherwise, so True, False, True gives
        ' SCI:1,0,1.
        If bqSpan = True Then
            qspan = 1
        End If

        If bsSpan = True Then
            sspan = 1
        End If

        If bAdj = True Then
            adj = 1
        End If

        SendStr = SendStr & qspan.ToString()
        SendStr = SendStr & "," & sspan.ToString()
        SendStr = SendStr & "," & adj.ToString()

        Return SendCommand(SendStr)

    End Function

    ''' <summary>送信処理</summary>
    ''' <param name="cmd">送信コマンド</param>
    ''' <returns>ステータス</returns>
    Private Function SendCommand(ByRef cmd As String) As Integer
        ' All three receive buffers are cleared before transmitting, so leftover or partial data
        ' from an earlier exchange cannot end up in this command's reply frame. A completed frame
        ' not yet collected by GetReceiveData is dropped here.
        Dim sendDt As String
        Dim bcc As String

        ' 全受信データクリア
        AllReceiveData = ""

        ' 受信バッファをクリアしておく
        ReceiveData = ""
        ReceiveBuff = ""

        ' cmd is ByRef and is rewritten here, so the caller's variable ends up holding STX +
        ' command + ETX. CalcBcc sums the characters between STX and ETX, leaving both out.
        cmd = CHR_STX & cmd & CHR_ETX
        bcc = CalcBcc(cmd)

        ' The final frame is CHR_STX, command, CHR_ETX, the BCC text, then CHR_EOT. CommReceive
        ' looks for the same STX and EOT markers to find where a reply starts and ends.
        sendDt = cmd & bcc & CHR_EOT

        Call Usb.Send(sendDt)

        ' Usb.SendStatus is read after Send returns, and the Comm_ wrappers compare it against
        ' FT_OK and FT_IO_ERROR.
        Return Usb.SendStatus

    End Function

    ''' <summary>
    ''' Hands over the partial data that has not yet formed a frame and empties that accumulator. A
    ''' complete frame already moved to ReceiveBuff is not included.
    ''' </summary>
    Public Sub ReceiveString(ByRef ReceiveDt As String)

        ReceiveDt = ReceiveData
        ReceiveData = ""

    End Sub

    ''' <summary>受信データを取得する</summary>
    ''' <param name="rdt">rdt : 受信データ返却用バッファ</param>
    ''' <param name="tm">tm : チェック時間(ms)</param>
    ''' <returns>EnumCOMM_RESPONSE</returns>
    ''' <remarks>
    ''' Private型からPublic型に変更。
    ''' </remarks>
    Public Function GetReceiveData(ByRef rdt As String, ByRef tm As Integer) As Integer

        ' Polls until a frame is complete, the wait is cancelled or the timeout flag is set. tm is
        ' an inactivity limit, because the timer is re-armed after every chunk that carries data.
        ' On success, rdt receives the frame from CHR_STX through CHR_EOT and ReceiveBuff is
        ' emptied, so each frame is returned only once.
        Dim result As EnumCOMM_RESPONSE
        Dim stat As Integer
        Dim actualread As Integer
        Dim receiveStr As String

        ' Cancel is reset for each wait, so a cancel left over from an earlier exchange does not
        ' end this one at once.
        CommCancelFlag = False
        StartCommTimeoutTimer(tm)

        Do
            ' DoEvents keeps the form's message loop running, which lets FrmMain.TmrCommTimeout
            ' tick and UI handlers run during this busy loop. Neither CommTimeoutFlag nor
            ' CommCancelFlag is set True inside the loop.
            System.Windows.Forms.Application.DoEvents()

            receiveStr = ""
            actualread = Usb.Receive(receiveStr)
            stat = Usb.ReceiveStatus
            ' A failed read ends the wait as COMM_RES_IO_ERROR with rdt emptied. If the wait was
            ' already cancelled, the failure is treated as the cancel instead.
            If stat <> FT_RESULT_t.FT_OK Then
                If CommCancelFlag = True Then
                    Exit Do
                Else
                    rdt = ""
                    Return EnumCOMM_RESPONSE.COMM_RES_IO_ERROR
                End If
            Else
                ' A read of zero characters just loops again, and only real data re-arms the
                ' timer. With tm at 1000, a reply trickling in every 500 ms never times out.
                If actualread <> 0 Then
                    ' データ受信処理
                    CommReceive(receiveStr)
                    ' タイムオーバーのタイマを再起動する
                    StartCommTimeoutTimer(tm)
                End If
            End If

        Loop While ReceiveBuff = "" And CommTimeoutFlag = False And CommCancelFlag = False

        ' タイムオーバーのタイマを停止
        StopCommTimeoutTimer()

        ' Cancel takes precedence over timeout when both flags are set.
        If CommCancelFlag = True Then
            rdt = ""
            result = EnumCOMM_RESPONSE.COMM_RES_CANCEL
        Else
            If CommTimeoutFlag = True Then
                rdt = ""
                result = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            Else
                ' ReceiveBuff is non-empty here: with neither flag set, the loop can only have
                ' ended because a frame was completed.
                rdt = ReceiveBuff
                result = EnumCOMM_RESPONSE.COMM_RES_OK
            End If
            ' バッファクリア
            ReceiveBuff = ""
        End If

        ' Returned as Integer, matching the Integer RetVal the Comm_ wrappers keep it in.
        Return CInt(result)

    End Function

    Public Sub CommReceive(ByRef rdt As String)

        ' 受信データの格納
        AllReceiveData = AllReceiveData & rdt
        ' Each chunk is appended to both accumulators. Only ReceiveData is searched for a frame,
        ' and it restarts empty after each completed frame.
        ReceiveData = ReceiveData & rdt

        Dim stx As Integer
        Dim etx As Integer

        ' DATAが完成したかチェックする
        stx = InStr(ReceiveData, CHR_STX)
        ' InStr is one-based and returns 0 when the character is absent, so both positions must be
        ' non-zero. The frame ends at CHR_EOT rather than CHR_ETX, so the BCC after ETX is
        ' included.
        etx = InStr(ReceiveData, CHR_EOT)

        ' Suppose ReceiveData has 12 characters, with STX at 2 and EOT at 11. Mid then takes 10
        ' characters from position 2, dropping the leading character and the one after EOT.
        ' Anything after the first EOT is lost when ReceiveData is cleared.
        If stx <> 0 And etx <> 0 And stx < etx Then
            ' 完成. 取得したFRAME Dataを取得する.
            ReceiveBuff = Mid(ReceiveData, stx, etx - stx + 1)
            ReceiveData = ""
            ' LogDataGetCount is the character count divided by 20 with integer division, so 45
            ' characters give 2. It follows the completed frame here and the still-growing buffer
            ' in the other branch.
            LogDataGetCount = Len(ReceiveBuff) \ 20
        Else
            LogDataGetCount = Len(ReceiveData) \ 20
        End If

    End Sub

    ''' <summary>Commタイムアウトのタイマーをスタートする</summary>
    ''' <param name="tm">チェック時間(ms)</param>
    Private Sub StartCommTimeoutTimer(ByRef tm As Integer)

        ' The timer is disabled before Interval changes, so each call restarts a full
        ' tm-millisecond period. The flag is cleared inside that window, before the timer is
        ' enabled again.
        With FrmMain.TmrCommTimeout
            ' Comm Tickタイマの停止と再設定の初期化
            .Enabled = False
            ' コミュニケーションタイムアウトフラグのリセット
            CommTimeoutFlag = False
            ' tm is in milliseconds, as a Windows Forms timer's Interval expects, and that
            ' property rejects values below 1.
            .Interval = tm
            ' TICKタイマのスタート
            .Enabled = True
        End With

    End Sub

    ''' <summary>Commタイムアウトのタイマーをストップする</summary>
    Private Sub StopCommTimeoutTimer()
        ' TICKタイマの停止
        FrmMain.TmrCommTimeout.Enabled = False
    End Sub

End Module
