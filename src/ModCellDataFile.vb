' Saves and loads cell calibration data as UTF-8 text files made of comma-separated label,value
' lines under a title line, in two layouts: a per-user record held in a UserCellData_t, and a
' maker record of five quick and five stability coefficient sets. Each save writes its labels from
' My.Resources and formats numbers with FileCulture. Each load strips double quotes, checks the
' title line against a local or English constant, then handles every later line by its first
' field, so line order does not matter and unknown labels are skipped. Saves return 0 or 1; loads
' return 0 or -1.
Option Explicit On

Imports System.IO

Module ModCellDataFile
    ''' <summary>
    ''' Overwrites any existing file at FullPath because append is False, and the file-name line
    ''' records only the name part, not the folder. Any exception during open or write is swallowed:
    ''' the writer is closed if it was opened and 1 is returned, so a partly written file can
    ''' remain.
    ''' </summary>
    Public Function UserCellData_FileSave(ByVal FullPath As String, ByRef usercell As UserCellData_t) As Integer
        Dim ret As Integer
        Dim Fo As StreamWriter = Nothing
        Dim fname As String

        fname = Path.GetFileName(FullPath)

        Try
            Fo = My.Computer.FileSystem.OpenTextFileWriter(FullPath, False, System.Text.Encoding.GetEncoding("utf-8"))
            Fo.WriteLine(My.Resources.TITLE_CELL_DATA_FILE)

            Fo.WriteLine(My.Resources.TITLE_FILE_NAME & "," & fname)
            Fo.WriteLine(My.Resources.TITLE_SERIAL_NO & "," & usercell.SerialNo.ToString(SERIAL_NO_FORMAT))
            ' Each coefficient line holds the line type followed by Aw, a and b for entries 0 and
            ' 1, which the loader reads from fields 2 to 7. Aw is rounded to three decimals and a
            ' and b to five, so 0.123456 is stored as 0.12346.
            Fo.WriteLine(My.Resources.TITLE_CELL_STABILITY_COEFS & "," & usercell.Stability_LineType.ToString & "," & usercell.Stability_Coefs(0).Aw.ToString("0.000", FileCulture) & "," & usercell.Stability_Coefs(0).a.ToString("0.00000", FileCulture) & "," & usercell.Stability_Coefs(0).b.ToString("0.00000", FileCulture) & "," & usercell.Stability_Coefs(1).Aw.ToString("0.000", FileCulture) & "," & usercell.Stability_Coefs(1).a.ToString("0.00000", FileCulture) & "," & usercell.Stability_Coefs(1).b.ToString("0.00000", FileCulture))
            Fo.WriteLine(My.Resources.TITLE_CELL_QUICK_COEFS & "," & usercell.Quick_LineType.ToString & "," & usercell.Quick_Coefs(0).Aw.ToString("0.000", FileCulture) & "," & usercell.Quick_Coefs(0).a.ToString("0.00000", FileCulture) & "," & usercell.Quick_Coefs(0).b.ToString("0.00000", FileCulture) & "," & usercell.Quick_Coefs(1).Aw.ToString("0.000", FileCulture) & "," & usercell.Quick_Coefs(1).a.ToString("0.00000", FileCulture) & "," & usercell.Quick_Coefs(1).b.ToString("0.00000", FileCulture))
            Fo.WriteLine(My.Resources.TITLE_MEASURE_5MIN_VALUE & "," & usercell.Measure5MinValue.ToString("0.000", FileCulture))
            Fo.WriteLine(My.Resources.TITLE_MEASURE_TIME_VALUE & "," & usercell.MeasureTimeValue.ToString("0.000", FileCulture))
            Fo.WriteLine(My.Resources.TITLE_RESPONSE_TIME_ADJ_VALUE & "," & usercell.ResponseTimeAdjValue.ToString("0.000", FileCulture))
            ' The comment and operator name follow a single comma unquoted; the loader reads back
            ' only the text up to the next comma and drops any double quotes.
            Fo.WriteLine(My.Resources.TITLE_COMMENT & "," & Trim(usercell.Comment))
            Fo.WriteLine(My.Resources.TITLE_OPERATOR_NAME & "," & Trim(usercell.OperatorName))
            ' Only indices 1 to 3 of each StdAw array are written, stability first and then quick,
            ' in the order the loader reads its six fields.
            Fo.WriteLine(My.Resources.TITLE_STDAW & "," & usercell.Stability_StdAw(1).ToString("0.000", FileCulture) & "," & usercell.Stability_StdAw(2).ToString("0.000", FileCulture) & "," & usercell.Stability_StdAw(3).ToString("0.000", FileCulture) & "," & usercell.Quick_StdAw(1).ToString("0.000", FileCulture) & "," & usercell.Quick_StdAw(2).ToString("0.000", FileCulture) & "," & usercell.Quick_StdAw(3).ToString("0.000", FileCulture))

            Fo.Flush()
            Fo.Close()

            ret = 0
        Catch ex As Exception
            If Fo IsNot Nothing Then Fo.Close()
            ret = 1
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Fills usercell in place. Returns -1 after showing the error message for a wrong title line,
    ''' and also for any exception, such as an empty file (Fi(0) out of range), a line with too few
    ''' fields, or a number FileCulture cannot parse. Fields assigned before the failing line stay
    ''' changed.
    ''' </summary>
    Public Function UserCellData_FileLoad(ByVal FileName As String, ByRef usercell As UserCellData_t) As Integer
        Dim ret As Integer
        Dim Fi() As String
        Dim Buf() As String
        Dim line As Integer

        Try
            Fi = File.ReadAllLines(FileName, System.Text.Encoding.GetEncoding("utf-8"))
            ' Quotes are removed before the comparison so that a quoted title line still matches.
            Fi(0) = Fi(0).Replace("""", "")

            If (Fi(0) = TITLE_CELL_DATA_FILE Or Fi(0) = TITLE_CELL_DATA_FILE_EN) Then
                For line = 1 To UBound(Fi)
                    Fi(line) = Fi(line).Replace("""", "")
                    Buf = Fi(line).Split(",")
                    ' Lines are handled by label alone, so a repeated label overwrites the earlier
                    ' value, and unrecognised labels, including the file-name line, change
                    ' nothing.
                    Select Case Buf(0)
                        Case TITLE_FILE_NAME, TITLE_FILE_NAME_EN
                        Case TITLE_SERIAL_NO, TITLE_SERIAL_NO_EN
                            usercell.SerialNo = Buf(1)

                        Case TITLE_CELL_QUICK_COEFS, TITLE_CELL_QUICK_COEFS_EN
                            ' ReDim without Preserve replaces the array and discards any earlier
                            ' coefficients before entries 0 and 1 are filled.
                            ReDim usercell.Quick_Coefs(2)
                            usercell.Quick_LineType = Buf(1)
                            usercell.Quick_Coefs(0).Aw = Single.Parse(Buf(2), FileCulture)
                            usercell.Quick_Coefs(0).a = Single.Parse(Buf(3), FileCulture)
                            usercell.Quick_Coefs(0).b = Single.Parse(Buf(4), FileCulture)
                            usercell.Quick_Coefs(1).Aw = Single.Parse(Buf(5), FileCulture)
                            usercell.Quick_Coefs(1).a = Single.Parse(Buf(6), FileCulture)
                            usercell.Quick_Coefs(1).b = Single.Parse(Buf(7), FileCulture)

                        Case TITLE_CELL_STABILITY_COEFS, TITLE_CELL_STABILITY_COEFS_EN
                            ReDim usercell.Stability_Coefs(2)
                            usercell.Stability_LineType = Buf(1)
                            usercell.Stability_Coefs(0).Aw = Single.Parse(Buf(2), FileCulture)
                            usercell.Stability_Coefs(0).a = Single.Parse(Buf(3), FileCulture)
                            usercell.Stability_Coefs(0).b = Single.Parse(Buf(4), FileCulture)
                            usercell.Stability_Coefs(1).Aw = Single.Parse(Buf(5), FileCulture)
                            usercell.Stability_Coefs(1).a = Single.Parse(Buf(6), FileCulture)
                            usercell.Stability_Coefs(1).b = Single.Parse(Buf(7), FileCulture)

                        ' Two label pairs feed Measure5MinValue, so a file that uses the
                        ' regulation-time label loads into the same field.
                        Case TITLE_MEASURE_5MIN_VALUE, TITLE_MEASURE_5MIN_VALUE_EN, TITLE_MEASURE_REGULATION_TIME_VALUE, TITLE_MEASURE_REGULATION_TIME_VALUE_EN
                            usercell.Measure5MinValue = Single.Parse(Buf(1), FileCulture)
                        Case TITLE_MEASURE_TIME_VALUE, TITLE_MEASURE_TIME_VALUE_EN
                            usercell.MeasureTimeValue = Single.Parse(Buf(1), FileCulture)
                        Case TITLE_RESPONSE_TIME_ADJ_VALUE, TITLE_RESPONSE_TIME_ADJ_VALUE_EN
                            usercell.ResponseTimeAdjValue = Single.Parse(Buf(1), FileCulture)
                        Case TITLE_COMMENT, TITLE_COMMENT_EN
                            usercell.Comment = Trim(Buf(1))
                        Case TITLE_OPERATOR, TITLE_OPERATOR_EN
                            usercell.OperatorName = Trim(Buf(1))
                        Case TITLE_STDAW, TITLE_STDAW_EN
                            ' Both arrays are recreated with indices 0 to 3. Index 0 stays zero,
                            ' and fields 1 to 6 fill stability 1 to 3 and then quick 1 to 3.
                            ReDim usercell.Quick_StdAw(3)
                            ReDim usercell.Stability_StdAw(3)
                            usercell.Stability_StdAw(1) = Single.Parse(Buf(1), FileCulture)
                            usercell.Stability_StdAw(2) = Single.Parse(Buf(2), FileCulture)
                            usercell.Stability_StdAw(3) = Single.Parse(Buf(3), FileCulture)
                            usercell.Quick_StdAw(1) = Single.Parse(Buf(4), FileCulture)
                            usercell.Quick_StdAw(2) = Single.Parse(Buf(5), FileCulture)
                            usercell.Quick_StdAw(3) = Single.Parse(Buf(6), FileCulture)
                    End Select
                Next line
                ret = 0
            Else
                Call DispMessage_Error_CellDataFile()
                ret = -1
            End If
        Catch ex As Exception
            ret = -1
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Both arrays must hold at least five entries; otherwise the index error is caught and 1 is
    ''' returned. Aw uses three decimals, while a and b use the default numeric format under
    ''' FileCulture and so are not rounded to a fixed number of places.
    ''' </summary>
    Function MakerCellData_FileSave(ByVal FullPath As String, ByRef Quick_LineType As Integer, ByRef QuickCoefs() As AwAdjustCoefs_t, ByRef Stability_LineType As Integer, ByRef StabilityCoefs() As AwAdjustCoefs_t) As Integer
        Dim ret As Integer
        Dim Fo As StreamWriter = Nothing
        Dim fname As String
        Dim Buf As String
        Dim spt_no As Integer

        fname = Path.GetFileName(FullPath)

        Try
            Fo = My.Computer.FileSystem.OpenTextFileWriter(FullPath, False, System.Text.Encoding.GetEncoding("utf-8"))
            Fo.WriteLine(My.Resources.TITLE_MAKER_CELL_DATA_FILE)

            Fo.WriteLine(My.Resources.TITLE_FILE_NAME & "," & fname)
            Buf = ""
            ' Appends ",Aw,a,b" for each of the five points, with spt_no 1 mapping to array index
            ' 0. The finished line has 17 fields: the label, the line type and 15 values.
            For spt_no = 1 To 5
                Buf &= "," & QuickCoefs(spt_no - 1).Aw.ToString("0.000", FileCulture) & "," & QuickCoefs(spt_no - 1).a.ToString(FileCulture) & "," & QuickCoefs(spt_no - 1).b.ToString(FileCulture)
            Next
            Fo.WriteLine(My.Resources.TITLE_MAKER_CELL_QUICK & "," & Quick_LineType.ToString & Buf)
            Buf = ""
            For spt_no = 1 To 5
                Buf &= "," & StabilityCoefs(spt_no - 1).Aw.ToString("0.000", FileCulture) & "," & StabilityCoefs(spt_no - 1).a.ToString(FileCulture) & "," & StabilityCoefs(spt_no - 1).b.ToString(FileCulture)
            Next
            Fo.WriteLine(My.Resources.TITLE_MAKER_CELL_STABILITY & "," & Stability_LineType.ToString & Buf)

            Fo.Flush()
            Fo.Close()

            ret = 0
        Catch ex As Exception
            If Fo IsNot Nothing Then Fo.Close()
            ret = 1
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Unlike the user loader, this does not resize the arrays: the caller must pass arrays with at
    ''' least five entries, which are filled in place. Result codes and error handling match
    ''' UserCellData_FileLoad.
    ''' </summary>
    Public Function MakerCellData_FileLoad(ByVal FileName As String, ByRef Quick_LineType As Integer, ByRef QuickCoefs() As AwAdjustCoefs_t, ByRef Stability_LineType As Integer, ByRef StabilityCoefs() As AwAdjustCoefs_t) As Integer
        Dim ret As Integer
        Dim Fi() As String
        Dim Buf() As String
        Dim line As Integer
        Dim spt_no As Integer

        Try
            Fi = File.ReadAllLines(FileName, System.Text.Encoding.GetEncoding("utf-8"))
            Fi(0) = Fi(0).Replace("""", "")

            If (Fi(0) = TITLE_MAKER_CELL_DATA_FILE Or Fi(0) = TITLE_MAKER_CELL_DATA_FILE_EN) Then
                For line = 1 To UBound(Fi)
                    Fi(line) = Fi(line).Replace("""", "")
                    Buf = Fi(line).Split(",")
                    Select Case Buf(0)
                        Case TITLE_FILE_NAME, TITLE_FILE_NAME_EN

                        Case TITLE_MAKER_CELL_QUICK, TITLE_MAKER_CELL_QUICK_EN
                            Quick_LineType = Buf(1)
                            ' Point k reads fields 2+3k, 3+3k and 4+3k; for k = 4 these are fields
                            ' 14, 15 and 16, the last ones the saver writes.
                            For spt_no = 0 To 4
                                QuickCoefs(spt_no).Aw = Single.Parse(Buf(2 + spt_no * 3), FileCulture)
                                QuickCoefs(spt_no).a = Single.Parse(Buf(3 + spt_no * 3), FileCulture)
                                QuickCoefs(spt_no).b = Single.Parse(Buf(4 + spt_no * 3), FileCulture)
                            Next

                        Case TITLE_MAKER_CELL_STABILITY, TITLE_MAKER_CELL_STABILITY_EN
                            Stability_LineType = Buf(1)
                            For spt_no = 0 To 4
                                StabilityCoefs(spt_no).Aw = Single.Parse(Buf(2 + spt_no * 3), FileCulture)
                                StabilityCoefs(spt_no).a = Single.Parse(Buf(3 + spt_no * 3), FileCulture)
                                StabilityCoefs(spt_no).b = Single.Parse(Buf(4 + spt_no * 3), FileCulture)
                            Next
                    End Select
                Next line
                ret = 0
            Else
                Call DispMessage_Error_CellDataFile()
                ret = -1
            End If
        Catch ex As Exception
            ret = -1
        End Try
        Return ret
    End Function

End Module
