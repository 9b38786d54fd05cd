Option Explicit On

Module modGauss

    ''' <summary>
    ''' Fits a polynomial of the given degree to the points by least squares, solving the normal
    ''' equations with partial-pivot Gaussian elimination. It returns False and leaves dResults
    ''' untouched when a pivot falls below 1e-7.
    ''' </summary>
    Public Function Gauss(ByRef dResults() As Single, ByVal samples As Integer, ByVal degree As Integer, ByVal xdata() As Double, ByVal ydata() As Double) As Boolean
        Dim j As Integer
        Dim i As Integer
        Dim ip As Integer
        Dim iMax As Integer
        Dim k As Integer
        Dim ie As Integer
        Dim ii As Integer

        ' The data are 1-based, xdata(1) to xdata(samples), and element 0 is not read. samples may
        ' not exceed 30, and degree may not exceed 7 because z holds rows 1 to 8.
        Dim X(30) As Double
        Dim Y(30) As Double
        Dim z(8, 8) As Double
        Dim W(8) As Double
        Dim R(8) As Double

        Dim sum As Double
        Dim datsum As Double
        Dim zmax As Double
        Dim RateWork As Double
        Dim BigOne As Double
        Dim SmallOne As Double
        Dim RetVal As Boolean

        RetVal = True

        For j = 1 To samples
            X(j) = xdata(j)
            Y(j) = ydata(j)
        Next

        '初期化，行列をゼロクリア
        For j = 1 To degree + 1
            For k = 1 To degree + 1
                ' z(j,k) is the sum of x^(j+k-2) and W(j) is the sum of x^(j-1)*y. For degree 1
                ' with x = 1, 2, 3 the matrix rows are 3, 6 and 6, 14.
                If j = 1 And k = 1 Then
                    datsum = samples
                Else
                    datsum = 0
                    For i = 1 To samples
                        datsum = datsum + (X(i) ^ (j + k - 2))
                    Next
                End If
                z(j, k) = datsum
            Next
            datsum = 0.0#
            If j = 1 Then
                For i = 1 To samples
                    datsum = datsum + Y(i)
                Next
            Else
                For i = 1 To samples
                    datsum = datsum + (X(i) ^ (j - 1)) * Y(i)
                Next
            End If
            W(j) = datsum
        Next

        ie = 1
        SmallOne = 0.0000001

        For ii = 1 To degree
            If ie = 1 Then
                'ピボット選択
                BigOne = System.Math.Abs(z(ii, ii))
                iMax = ii
                For ip = ii + 1 To degree + 1
                    If BigOne < System.Math.Abs(z(ip, ii)) Then
                        BigOne = System.Math.Abs(z(ip, ii))
                        iMax = ip
                    End If
                Next
                ' Once ie is 0 the remaining columns are skipped and no back-solve runs.
                If (BigOne < SmallOne) Then
                    ie = 0
                ElseIf (iMax <> ii) Then
                    '配列の交換
                    For ip = ii To degree + 1
                        ' Swapping starts at column ii because columns to the left of it are never
                        ' read again.
                        zmax = z(ii, ip)
                        z(ii, ip) = z(iMax, ip)
                        z(iMax, ip) = zmax
                    Next
                    datsum = W(ii)
                    W(ii) = W(iMax)
                    W(iMax) = datsum
                End If
                BigOne = z(ii, ii)
                If (ie = 1) Then
                    ' 行列の掃き出し計算
                    For j = ii + 1 To degree + 1
                        RateWork = z(j, ii) / BigOne
                        For k = ii + 1 To degree + 1
                            z(j, k) -= RateWork * z(ii, k)
                        Next
                        W(j) -= RateWork * W(ii)
                    Next
                End If
            End If
        Next
        ' The last pivot is not reached by the loop above and is tested here.
        If (System.Math.Abs(z(degree + 1, degree + 1)) < SmallOne) Then ie = 0
        If (ie = 1) Then
            'バックソルブ
            R(degree + 1) = W(degree + 1) / z(degree + 1, degree + 1)
            For ii = degree To 1 Step -1
                sum = 0.0#
                For k = ii + 1 To degree + 1
                    sum = sum + (z(ii, k) * R(k))
                Next
                R(ii) = (W(ii) - sum) / z(ii, ii)
            Next
            ' R(k) is the coefficient of x^(k-1), stored highest power first. For degree = 2,
            ' dResults(0) is the x squared term and dResults(2) the constant. Values narrow to
            ' Single.
            For k = 1 To degree + 1
                dResults(degree - k + 1) = R(k)
            Next
        Else
            'もし掃き出し計算中に行列式がほとんどゼロになると、この場合にここに来る
            RetVal = False
        End If

        Gauss = RetVal
    End Function
End Module
