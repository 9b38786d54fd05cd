''' <summary>
''' NumericUpDown whose text shows Length digits, zero-padded: 42 shows as 000042 with Length 6.
''' </summary>
Public Class CustomControl
    Inherits NumericUpDown

    Private myLength As Integer

    Public Property Length As Integer
        Get
            Return myLength
        End Get
        Set(value As Integer)
            myLength = value
            UpdateEditText()
        End Set
    End Property

    Protected Overrides Sub UpdateEditText()
        Me.Text = Me.Value.ToString(New String("0"c, myLength))
    End Sub
End Class
