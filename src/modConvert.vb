''' <summary>
''' Converts between numbers, byte arrays and hexadecimal text, and provides string helpers counted
''' in Shift-JIS bytes. Each numeric GetHexString overload passes its BitConverter bytes to the
''' Byte() overload, which emits the last byte first. On a little-endian host the hex therefore
''' reads most-significant first. MidB's start position is 1-based.
''' </summary>
Module modConvert

    '文字列をバイト配列の文字列に変換
    Public Function GetSingleFromHexString(str As String) As Single
        ' CLng parses the hex digits and GetBytes yields eight bytes, of which ToSingle reads the
        ' first four, so on a little-endian host "3F800000" gives 1.0.
        Return BitConverter.ToSingle(BitConverter.GetBytes(CLng("&H" & str)), 0)
    End Function

    Public Function GetHexString(val As Single) As String
        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    Public Function GetHexString(val As Double) As String
        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    Public Function GetHexString(val As Int16) As String
        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    Public Function GetHexString(val As Int32) As String
        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    Public Function GetHexString(val As Int64) As String
        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    Public Function GetHexString(val As Byte()) As String
        Dim retStr As String = ""

        For i As Int16 = 0 To val.Length - 1
            ' Prepending reverses the byte order: Int16 &H1234 is {&H34, &H12} on a little-endian
            ' host and becomes "1234".
            retStr = val(i).ToString("X2") & retStr
        Next

        Return retStr
    End Function

    Public Function GetByteString(val As String) As Byte()
        ' An odd digit count gets a leading zero, so "ABC" becomes "0ABC" and yields {&H0A, &HBC},
        ' with the first pair at index 0, the reverse of GetHexString's order.
        If (val.Length And 1) Then
            val = "0" & val
        End If

        Dim ret(val.Length / 2 - 1) As Byte
        For j As Int16 = 0 To val.Length / 2 - 1
            Dim x As String = "&h" & val.Substring(j * 2, 2)
            ret(j) = x
        Next

        Return ret
    End Function

    Public Function LenB(str As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift-JIS").GetByteCount(str)
    End Function

    Public Function MidB(str As String, start As Integer) As String
        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bb() As Byte = enc.GetBytes(str)
        Return enc.GetString(bb, start - 1, bb.Length - start + 1)
    End Function

    Public Function MidB(str As String, start As Integer, size As Integer) As String
        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bb() As Byte = enc.GetBytes(str)
        ' Clamps size to the bytes remaining from start, so an oversized request returns the rest
        ' of the string.
        If bb.Length - start + 1 < size Then
            size = bb.Length - start + 1
        End If
        Return enc.GetString(bb, start - 1, size)
    End Function

    Public Function LeftB(str As String, size As Integer) As String
        Return MidB(str, 1, size)
    End Function

    Public Function RightB(str As String, size As Integer) As String
        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bb() As Byte = enc.GetBytes(str)
        ' Decodes the final size bytes of the encoded string.
        Return enc.GetString(bb, bb.Length - size, size)
    End Function

End Module
