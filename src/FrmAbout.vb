''' <summary>
''' About box: the product name and version from My.Application.Info, and a button that closes it.
''' </summary>
Public Class FrmAbout
    Inherits Form

    Private ReadOnly LblProduct As New Label
    Private ReadOnly BtnOK As New Button

    Public Sub New()
        Me.Text = My.Application.Info.ProductName
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(300, 100)

        LblProduct.SetBounds(12, 12, 276, 40)
        LblProduct.Text = My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString()

        ' Right edge 213 + 75 = 288 leaves the same 12-pixel margin as the label inside the
        ' 300-wide client area.
        BtnOK.SetBounds(213, 64, 75, 25)
        BtnOK.Text = "OK"
        ' Setting DialogResult closes the form when it is shown with ShowDialog, and AcceptButton
        ' lets Enter do the same.
        BtnOK.DialogResult = DialogResult.OK
        Me.AcceptButton = BtnOK

        Me.Controls.AddRange({LblProduct, BtnOK})
    End Sub
End Class
