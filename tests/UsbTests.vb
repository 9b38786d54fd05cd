Imports System.IO

''' <summary>What the USB button lists: UsbModule's device count and description.</summary>
Public Class UsbTests

    <Fact>
    Public Sub ListsTheMeterWhileItsMemoryFileExists()
        Using meter As New MeterFile()
            Assert.Equal(1, CInt(Usb_GetDeviceCount()))
            Assert.Equal(USB_DEVICE_NAME, Usb_GetDeviceDescription(0))

            File.Delete(meter.Path)
            Assert.Equal(0, CInt(Usb_GetDeviceCount()))
            Assert.Equal("", Usb_GetDeviceDescription(0))
        End Using
    End Sub

End Class
