' Wraps the FTD2XX driver calls for one USB serial device, all through a single stored handle. One
' of the three open methods must succeed first: it sets the open flag, which blocks a second open
' and lets SetConfig, SetTimeout and Purge reach the driver instead of returning
' FT_DEVICE_NOT_OPENED. Send and Receive do not check the flag. They return counts and keep the
' driver status in SendStatus and ReceiveStatus. DeviceClose clears the flag whatever the driver
' reports.
Imports CALRORIX.FTD2XX
Imports CALRORIX.UsbModule

Friend Class ClsUsb
    Private Const FT_IN_BUFFER_SZ As Integer = 65536
    Private Const FT_OUT_BUFFER_SZ As Integer = 1024

    ''' <summary>
    ''' Holds the last status from the open, config, timeout and purge methods, and each call
    ''' overwrites it.
    ''' </summary>
    Private FT_Result As FT_RESULT_t
    Private FT_IoStatus As Integer
    ''' <summary>
    ''' Filled ByRef by whichever open call succeeds and then passed to every later driver call.
    ''' </summary>
    Private myHandle As Integer
    Private myDeviceCount As Integer = 0
    Private myDeviceOpenFlag As Boolean = False
    Private mySendStatus As Integer = 0
    Private myReceiveStatus As Integer = 0
    Private myCbusDirection As Integer
    Private myCbusData As Integer

    Public ReadOnly Property SendStatus As Integer
        Get
            SendStatus = mySendStatus
        End Get
    End Property
    Public ReadOnly Property ReceiveStatus As Integer
        Get
            ReceiveStatus = myReceiveStatus
        End Get
    End Property

    Public Function DeviceOpenByIndex(ByVal Index As Integer) As Integer
        If myDeviceOpenFlag Then
            ' A repeat open returns -1 cast to the enum, not a driver status, and leaves the
            ' existing handle untouched.
            FT_Result = CType(-1, FT_RESULT_t)
        Else
            FT_Result = FT_OpenByIndex(Index, myHandle)     '第二引数にデバイスハンドルを返してくれる
            If FT_Result = FT_RESULT_t.FT_OK Then
                myDeviceOpenFlag = True
            Else
                myDeviceOpenFlag = False
            End If
        End If

        DeviceOpenByIndex = FT_Result
    End Function

    Public Function DeviceOpenBySerialNumber(ByVal strSerialNo As String) As Integer

        If myDeviceOpenFlag Then
            FT_Result = CType(-1, FT_RESULT_t)
        Else
            FT_Result = FT_OpenBySerialNumber(strSerialNo, FT_OPEN_BY_SERIAL_NUMBER, myHandle)
            If FT_Result = FT_RESULT_t.FT_OK Then
                myDeviceOpenFlag = True
            Else
                myDeviceOpenFlag = False
            End If

        End If

        DeviceOpenBySerialNumber = FT_Result

    End Function

    Public Function DeviceOpenByDescription(ByVal strDescription As String) As Integer

        If myDeviceOpenFlag Then
            FT_Result = CType(-1, FT_RESULT_t)
        Else
            FT_Result = FT_OpenByDescription(strDescription, FT_OPEN_BY_DESCRIPTION, myHandle)
            If FT_Result = FT_RESULT_t.FT_OK Then
                myDeviceOpenFlag = True
            Else
                myDeviceOpenFlag = False
            End If

        End If

        DeviceOpenByDescription = FT_Result

    End Function

    Public Function DeviceClose() As Integer
        ' The flag is cleared before FT_Close, so a failed close still counts as closed and lets a
        ' later open replace the handle.
        myDeviceOpenFlag = False

        DeviceClose = FT_Close(myHandle)
    End Function

    Public Function SetConfig(ByVal baud As enumUSB_CONFIG_BAUDRATE, ByVal parity As enumUSB_CONFIG_PARITY, ByVal databits As enumUSB_CONFIG_DATA_BITS, ByVal stopbits As enumUSB_CONFIG_STOP_BITS) As Integer
        If Not myDeviceOpenFlag Then
            FT_Result = FT_RESULT_t.FT_DEVICE_NOT_OPENED
        Else
            FT_Result = FT_SetBaudRate(myHandle, baud)     'Set the baud rate.
            If FT_Result = FT_RESULT_t.FT_OK Then
                ' Runs only when the baud rate succeeded, so the first failing status is the one
                ' returned.
                FT_Result = FT_SetDataCharacteristics(myHandle, databits, stopbits, parity)    'Set character specifications.
            End If
        End If

        SetConfig = FT_Result
    End Function

    Public Function SetTimeout(ByVal ReceiveTimeout As Integer, ByVal SendTimeout As Integer) As Integer
        If Not myDeviceOpenFlag Then
            FT_Result = FT_RESULT_t.FT_DEVICE_NOT_OPENED
        Else
            FT_Result = FT_SetTimeouts(myHandle, ReceiveTimeout, SendTimeout)
        End If

        SetTimeout = FT_Result

    End Function

    Public Function Purge() As FT_RESULT_t
        If Not myDeviceOpenFlag Then
            FT_Result = FT_RESULT_t.FT_DEVICE_NOT_OPENED
        Else
            ' Combining the two flags with Or discards both the receive and transmit buffers in
            ' one call.
            FT_Result = FT_Purge(myHandle, PurgeConstants.FT_PURGE_RX Or PurgeConstants.FT_PURGE_TX)
        End If
        Purge = FT_Result
    End Function

    Public Function Send(ByVal strSendData As String) As Integer
        Dim dwWritten As Integer
        Dim dwLength As Integer

        dwLength = Len(strSendData)
        FT_IoStatus = FT_Write_String(myHandle, strSendData, dwLength, dwWritten)
        mySendStatus = FT_IoStatus
        ' Returns the count the driver reports as written, which can be below dwLength, so callers
        ' compare it with the string length.
        Send = dwWritten
    End Function

    Public Function Receive(ByRef strReceiveData As String) As Integer

        Dim dwRead As Integer
        Dim strData As String

        ' The buffer is one character larger than the 65536 requested from the driver.
        strData = Space(FT_IN_BUFFER_SZ + 1)
        FT_IoStatus = FT_Read_String(myHandle, strData, FT_IN_BUFFER_SZ, dwRead)
        ' A nonzero count counts as True, and Left drops the space padding; for example, dwRead =
        ' 5 returns the first five characters.
        If dwRead Then
            strReceiveData = Left(strData, dwRead)
        Else
            strReceiveData = ""
        End If
        myReceiveStatus = FT_IoStatus

        ' A zero result can mean no data arrived or that the read failed; ReceiveStatus tells
        ' which.
        Receive = dwRead
    End Function

End Class
