''' <summary>
''' On load, fills txtUsb with one numbered line per device from Usb_GetDeviceCount and
''' Usb_GetDeviceDescription, or a resource error message when the count is zero.
''' </summary>
Public Class FrmUsbConnect

    Private Sub FrmUsbConnect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim usbCnt As Integer

        txtUsb.Text = ""

        usbCnt = Usb_GetDeviceCount()

        If usbCnt = 0 Then
            txtUsb.Text = My.Resources.USB_CONNECT_ERROR
            Exit Sub
        End If

        For i As Integer = 0 To usbCnt - 1
            ' Displayed numbers start at 1 while device indices start at 0.
            txtUsb.Text = txtUsb.Text & i + 1 & "：" & Usb_GetDeviceDescription(i) & vbCrLf
        Next

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
