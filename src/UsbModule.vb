' Wraps FTD2XX driver calls and one shared ClsUsb instance to count, describe, open, configure and
' close a USB device, and computes a two-digit checksum for message text. FT_Result is
' module-level and holds the status of the latest driver call made here. Usb_SetConfig and
' Usb_DeviceClose act on whatever device the shared Usb object holds.
Option Explicit On



Module UsbModule

    Public Usb As New ClsUsb
    Private FT_Result As FTD2XX.FT_RESULT_t
    Private CBUS_Dir As Integer

    ''' <summary>
    ''' With sz = 0 the buffer must contain a null character, because otherwise InStr returns 0 and
    ''' Left receives -1, which raises an error.
    ''' </summary>
    Private Function GetString(ByRef strBuffer As String, ByRef sz As Integer) As String
        If sz <> 0 Then
            GetString = Left(strBuffer, sz)
        Else
            GetString = Left(strBuffer, InStr(strBuffer, vbNullChar) - 1)
        End If
    End Function

    ''' <summary>
    ''' Returns 0 both on a driver error and when no devices are present.
    ''' </summary>
    Public Function Usb_GetDeviceCount() As Integer
        Dim lngDevCount As Integer

        FT_Result = FTD2XX.FT_GetNumberOfDevices(lngDevCount, vbNullChar, &H80000000)
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            Usb_GetDeviceCount = lngDevCount
        Else
            Usb_GetDeviceCount = 0
        End If
    End Function

    Public Function Usb_GetDeviceDescription(ByVal Index As Integer) As String
        Dim strBuffer As String

        ' The space-filled buffer gives the driver room to write into, and GetString then cuts the
        ' result at the first null character.
        strBuffer = Space(64)
        FT_Result = FTD2XX.FT_GetDeviceString(Index, strBuffer, FTD2XX.FT_LISTDEVICE.FT_LIST_BY_INDEX Or FTD2XX.FT_LISTDEVICE.FT_OPEN_BY_DESCRIPTION)
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            Usb_GetDeviceDescription = GetString(strBuffer, 0)
        Else
            Usb_GetDeviceDescription = ""
        End If
    End Function
    Public Function Usb_GetDeviceSerialNo(ByVal Index As Integer) As String
        Dim strBuffer As String

        strBuffer = Space(16)
        FT_Result = FTD2XX.FT_GetDeviceString(Index, strBuffer, FTD2XX.FT_LISTDEVICE.FT_LIST_BY_INDEX Or FTD2XX.FT_LISTDEVICE.FT_OPEN_BY_SERIAL_NUMBER)
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            Usb_GetDeviceSerialNo = GetString(strBuffer, 0)
        Else
            Usb_GetDeviceSerialNo = ""
        End If
    End Function

    Public Enum enumUSB_OPENTYPE
        USB_OPEN_INDEX = 0
        USB_OPEN_SERIALNO = 1
        USB_OPEN_DESCRIPTION = 2
    End Enum
    ''' <summary>
    ''' This overload accepts only USB_OPEN_INDEX; the other modes return FT_INVALID_PARAMETER
    ''' without touching the device. After a successful open, buffers are purged and both timeouts
    ''' are set to 100, and the status of the first failing step is returned.
    ''' </summary>
    Public Function Usb_DeviceOpen(ByVal mode As enumUSB_OPENTYPE, ByVal index As Integer) As Integer

        Select Case mode
            Case enumUSB_OPENTYPE.USB_OPEN_INDEX
                FT_Result = Usb.DeviceOpenByIndex(index)
            Case enumUSB_OPENTYPE.USB_OPEN_SERIALNO
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                GoTo Usb_DeviceOpen_Exit
            Case enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                GoTo Usb_DeviceOpen_Exit
        End Select
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            FT_Result = Usb.Purge
            If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
                FT_Result = Usb.SetTimeout(100, 100)
            End If
        End If

Usb_DeviceOpen_Exit:
        Return FT_Result
    End Function

    ''' <summary>
    ''' Mirrors the index overload: it accepts only the serial-number and description modes and
    ''' performs the same purge and timeout steps.
    ''' </summary>
    Public Function Usb_DeviceOpen(ByVal mode As enumUSB_OPENTYPE, ByVal name As String) As Integer

        Select Case mode
            Case enumUSB_OPENTYPE.USB_OPEN_INDEX
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                GoTo Usb_DeviceOpen_Exit
            Case enumUSB_OPENTYPE.USB_OPEN_SERIALNO
                FT_Result = Usb.DeviceOpenBySerialNumber(name)
            Case enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
                FT_Result = Usb.DeviceOpenByDescription(name)
        End Select
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            FT_Result = Usb.Purge
            If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
                FT_Result = Usb.SetTimeout(100, 100)
            End If
        End If

Usb_DeviceOpen_Exit:
        Return FT_Result
    End Function

    Public Enum enumUSB_CONFIG_BAUDRATE
        BAUD_300 = 300
        BAUD_600 = 600
        BAUD_1200 = 1200
        BAUD_2400 = 2400
        BAUD_4800 = 4800
        BAUD_9600 = 9600
        BAUD_14400 = 14400
        BAUD_19200 = 19200
        BAUD_38400 = 38400
        BAUD_57600 = 57600
        BAUD_115200 = 115200
        BAUD_230400 = 230400
        BAUD_460800 = 460800
        BAUD_921600 = 921600
    End Enum

    Public Enum enumUSB_CONFIG_DATA_BITS
        DATA_7 = 7
        DATA_8 = 8
    End Enum

    Public Enum enumUSB_CONFIG_PARITY
        PARITY_NONE = 0
        PARITY_ODD = 1
        PARITY_EVEN = 2
        PARITY_MARK = 3
        PARITY_SPACE = 4
    End Enum

    Public Enum enumUSB_CONFIG_STOP_BITS
        STOP_1 = 0
        STOP_2 = 2
    End Enum
    Public Enum enumUSB_CONFIG_FLOW
        FLOW_NONE = 0
        FLOW_RTS_CTS = &H100
        FLOW_DTR_DSR = &H200
        FLOW_XON_XOFF = &H400
    End Enum
    Public Function Usb_SetConfig(ByVal baud As enumUSB_CONFIG_BAUDRATE, ByVal parity As enumUSB_CONFIG_PARITY, ByVal databits As enumUSB_CONFIG_DATA_BITS, ByVal stopbits As enumUSB_CONFIG_STOP_BITS) As Integer
        Usb_SetConfig = Usb.SetConfig(baud, parity, databits, stopbits)
    End Function

    Public Function Usb_DeviceClose() As Integer
        Usb_DeviceClose = Usb.DeviceClose()
    End Function


    ''' <summary>
    ''' Adds the character codes from the second to the next-to-last character, then keeps the low
    ''' two hex digits of the negated sum, so the sum plus the checksum is a multiple of 256. For
    ''' middle characters "AB" the sum is 131 (&amp;H83), Hex(-131) is FFFFFF7D and the result is
    ''' "7D". A string shorter than three characters gives "00".
    ''' </summary>
    Public Function CalcBcc(ByRef dt As String) As String
        Dim ii As Int16
        Dim sum As Integer

        For ii = 2 To (Len(dt) - 1)
            sum += Asc(Mid(dt, ii, 1))
        Next
        CalcBcc = Right("00" & Hex(-sum), 2)
    End Function
End Module
