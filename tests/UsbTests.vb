Imports System.IO
Imports System.Collections.Generic

''' <summary>The USB list, through UsbModule's device count and description, and the About box.</summary>
Public Class UsbTests

    <Fact>
    Public Sub ListsTheMeterWhileItsMemoryFileExists()
        Using meter As New MeterFile()
            ' Collects each dialog's USB text in opening order, so the assertion below also checks
            ' the order of the two clicks.
            Dim lists As New List(Of String)
            Ui.Run(Sub()
                       Using main = MeterFile.ShowMain()
                           OnDialog = Sub(f)
                                          ' The cast requires the dialog to be a FrmUsbConnect,
                                          ' and the handler closes it so the click can finish.
                                          lists.Add(CType(f, FrmUsbConnect).txtUsb.Text)
                                          f.Close()
                                      End Sub
                           main.BtnUSB.PerformClick()
                           ' The meter's file is deleted between the two clicks, so only the
                           ' second click sees it missing.
                           File.Delete(meter.Path)
                           main.BtnUSB.PerformClick()
                           ' The expected device line uses the full-width colon "：" and ends with
                           ' vbCrLf, so it must match the box text exactly.
                           Assert.Equal({"1：" & USB_DEVICE_NAME & vbCrLf, My.Resources.USB_CONNECT_ERROR}, lists)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub VersionShowsTheAboutBoxClosedByItsButton()
        Dim text As String = Nothing
        Ui.Run(Sub()
                   Using main = MeterFile.ShowMain()
                       OnDialog = Sub(f)
                                      ' Only top-level controls are read, and their texts are
                                      ' joined with spaces.
                                      text = String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text))
                                      ' This fails unless AcceptButton is set to a Button.
                                      CType(f.AcceptButton, Button).PerformClick()
                                  End Sub
                       main.BtnVersion.PerformClick()
                       Assert.Contains(My.Application.Info.ProductName, text)
                       Assert.Contains(My.Application.Info.Version.ToString(), text)
                   End Using
               End Sub)
    End Sub

End Class
