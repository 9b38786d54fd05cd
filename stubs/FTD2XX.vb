' Stand-in for the FTDI D2XX driver (FTD2XX.DLL), which is not to be had here.
' It holds only the members that ClsUsb, UsbModule, Comm and FrmResponseTime use, with the D2XX
' status numbering. It stands for one USB device described COMM-01, present while the AW-2 meter
' stand-in's memory file exists (Aw2Meter.MemoryPath). A written frame (STX ... EOT) is handed to
' the meter whole; its reply then comes in at the line rate, and a read returns what has come in.
Imports System.IO
Imports System.Threading

Module FTD2XX

    Public Enum FT_RESULT_t
        FT_OK = 0
        FT_INVALID_HANDLE = 1
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_IO_ERROR = 4
        FT_INSUFFICIENT_RESOURCES = 5
        FT_INVALID_PARAMETER = 6
    End Enum

    Public Enum FT_LISTDEVICE
        FT_OPEN_BY_SERIAL_NUMBER = 1
        FT_OPEN_BY_DESCRIPTION = 2
        FT_LIST_BY_INDEX = &H40000000
    End Enum

    Public Const FT_OPEN_BY_SERIAL_NUMBER As Integer = FT_LISTDEVICE.FT_OPEN_BY_SERIAL_NUMBER
    Public Const FT_OPEN_BY_DESCRIPTION As Integer = FT_LISTDEVICE.FT_OPEN_BY_DESCRIPTION

    Public Enum PurgeConstants
        FT_PURGE_RX = 1
        FT_PURGE_TX = 2
    End Enum

    Private Const DEVICE_DESCRIPTION As String = "COMM-01"
    Private Const DEVICE_SERIAL As String = "AW2USB01"
    Private Const DEVICE_HANDLE As Integer = 1

    Private Meter As Aw2Meter           ' Nothing while the device is closed
    Private BaudRate As Integer = 9600
    Private ReadTimeout As Integer
    Private Written As String = ""      ' what has been written and not yet formed a frame
    Private Reply As String = ""        ' the reply in progress
    Private ReplyStart As Date
    Private ReplyRead As Integer        ' characters of Reply already read

    Private Function DevicePresent() As Boolean
        Return File.Exists(Aw2Meter.MemoryPath)
    End Function

    Public Function FT_GetNumberOfDevices(ByRef count As Integer, ByVal buffer As String, ByVal flags As Integer) As FT_RESULT_t
        count = If(DevicePresent(), 1, 0)
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_GetDeviceString(ByVal index As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        If index <> 0 OrElse Not DevicePresent() Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        If (flags And FT_OPEN_BY_DESCRIPTION) <> 0 Then
            buffer = DEVICE_DESCRIPTION & vbNullChar
        Else
            buffer = DEVICE_SERIAL & vbNullChar
        End If
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_OpenByIndex(ByVal index As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return Open(index = 0, handle)
    End Function

    Public Function FT_OpenBySerialNumber(ByVal serial As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return Open(serial = DEVICE_SERIAL, handle)
    End Function

    Public Function FT_OpenByDescription(ByVal description As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return Open(description = DEVICE_DESCRIPTION, handle)
    End Function

    Private Function Open(ByVal match As Boolean, ByRef handle As Integer) As FT_RESULT_t
        If Not match OrElse Not DevicePresent() Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        If Meter IsNot Nothing Then Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
        Meter = Aw2Meter.Load()
        Written = ""
        Reply = ""
        ReplyRead = 0
        handle = DEVICE_HANDLE
        Return FT_RESULT_t.FT_OK
    End Function

    Private Function IsOpen(ByVal handle As Integer) As Boolean
        Return handle = DEVICE_HANDLE AndAlso Meter IsNot Nothing
    End Function

    Public Function FT_Close(ByVal handle As Integer) As FT_RESULT_t
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        Meter = Nothing
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_SetBaudRate(ByVal handle As Integer, ByVal baud As Integer) As FT_RESULT_t
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        If baud <= 0 Then Return FT_RESULT_t.FT_INVALID_PARAMETER
        BaudRate = baud
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_SetDataCharacteristics(ByVal handle As Integer, ByVal wordLength As Integer, ByVal stopBits As Integer, ByVal parity As Integer) As FT_RESULT_t
        Return If(IsOpen(handle), FT_RESULT_t.FT_OK, FT_RESULT_t.FT_INVALID_HANDLE)
    End Function

    Public Function FT_SetTimeouts(ByVal handle As Integer, ByVal readTimeoutMs As Integer, ByVal writeTimeoutMs As Integer) As FT_RESULT_t
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        ReadTimeout = readTimeoutMs
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_Purge(ByVal handle As Integer, ByVal mask As Integer) As FT_RESULT_t
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        If (mask And PurgeConstants.FT_PURGE_RX) <> 0 Then Reply = "" : ReplyRead = 0
        If (mask And PurgeConstants.FT_PURGE_TX) <> 0 Then Written = ""
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>Characters of the reply that have come in by now, at BaudRate with 10 bits a character.</summary>
    Private Function Arrived() As Integer
        Return CInt(Math.Min(Reply.Length, (Now - ReplyStart).TotalMilliseconds * BaudRate / 10000))
    End Function

    Public Function FT_Write_String(ByVal handle As Integer, ByVal data As String, ByVal length As Integer, ByRef count As Integer) As FT_RESULT_t
        count = 0
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        For Each ch As Char In data.Substring(0, Math.Min(length, data.Length))
            If AscW(ch) = NAK Then
                ' NAK drops the rest of the reply in progress.
                Reply = Reply.Substring(0, Arrived())
            Else
                Written &= ch
                If AscW(ch) = EOT Then
                    Reply = Aw2Meter.Frame(Meter.Answer(Written))
                    ReplyStart = Now
                    ReplyRead = 0
                    Written = ""
                End If
            End If
            count += 1
        Next
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_Read_String(ByVal handle As Integer, ByRef buffer As String, ByVal length As Integer, ByRef count As Integer) As FT_RESULT_t
        count = 0
        If Not IsOpen(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        ' Like the driver, a read waits until the asked-for count has come in or the read timeout
        ' passes, whichever is first.
        Dim deadline As Date = Now.AddMilliseconds(ReadTimeout)
        Do While Arrived() - ReplyRead < length AndAlso (Arrived() < Reply.Length OrElse ReplyRead = Reply.Length) AndAlso Now < deadline
            Thread.Sleep(1)
        Loop
        count = Math.Min(length, Arrived() - ReplyRead)
        buffer = Reply.Substring(ReplyRead, count)
        ReplyRead += count
        Return FT_RESULT_t.FT_OK
    End Function

End Module
