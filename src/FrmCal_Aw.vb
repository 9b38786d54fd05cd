''' <summary>
''' Runs a one-, two- or three-point Aw calibration of a connected device: the user enters a
''' standard Aw per point, the form samples the device reading for each point, fits a slope and
''' offset for each segment between points, and writes them back to the device. Sampling is a
''' blocking polling loop in OnePoint_ManualSamplingProc, paced by a 500 ms measurement timer and
''' counted by a 1 s timer. Application.DoEvents lets the Start/Stop click change the shared
''' mySampleStatus while that loop runs. Coefs_Cal reads point values from the text boxes, so
''' sampled and hand-typed values are handled alike. Results are built in parallel into TxtResult
''' for display and FileSaveData for CSV export, and settings persist through SetData and the
''' registry helpers.
''' </summary>
Public Class FrmCal_Aw

    ' Cal_Aw mode
    ' calMode : 0=Quick Cal Mode, 1=Stability Cal Mode

    ' About AW-Line Type
    ' USER_LINE_TYPE : 0= 1 Line, 1=2 Lines, 2=3 Lines

    Private myFormReady As Boolean
    ''' <summary>
    ''' Set by the title-label unlock and never cleared; CboLineType_SelectedIndexChanged reads it
    ''' to keep the active measured-value boxes editable after a line-type change.
    ''' </summary>
    Private Aw_EditEnable As Boolean

    ''' <summary>
    ''' Buffer of raw readings, averaged after every 12th reading; only slots 0 to 11 are used.
    ''' </summary>
    Private myAwAve() As Single = New Single(12) {}
    Private myAwAveCount As Integer

    ''' <summary>
    ''' Ring of 12-reading averages used for the stability spread check; it is re-dimensioned for
    ''' each point from the judge time.
    ''' </summary>
    Private myAw() As Single                                ' Sampling data memory
    Private mySampleTime As Integer                         ' sampling time counter
    Private mySampleTime_Limit As Integer                   ' Sampling time counter limit

    Private myStabilityTime As Integer                      ' stability time counter
    Private myStabilityTime_Limit As Integer                ' Stability time counter limit

    Private mySampleTimeoutFlag As Boolean
    ''' <summary>
    ''' Shared between the sampling loop and the Start/Stop click: BUSY while a point runs, STOP
    ''' when the user stops, ERROR_STOP on a communication failure, NONE when the time limit ends a
    ''' point.
    ''' </summary>
    Private mySampleStatus As EnumSampleStatus
    ''' <summary>
    ''' Becomes True only after the last active point finishes; Button_Enable uses it to gate file
    ''' save and OK, and Start asks for confirmation before re-sampling while it is set.
    ''' </summary>
    Private mySampleFinishFlag As Boolean
    Private TotalSampleFinishFlag As Boolean
    Private myAwSaveCount As Integer                        ' counter for saving an array of myAw
    Private myAwSaveCount_Limit As Integer                  ' Imit value for saving an array of myAw 
    Private myMeasureFlag As Boolean

    ''' <summary>
    ''' 0 or 1, mirroring the mode radio buttons; copied to SetData.CalMode on OK.
    ''' </summary>
    Private myCalAwMode As Integer
    Private myCalAwFlag As Boolean

    ''' <summary>
    ''' Raised when the line type changes after the form is ready. The next Start sends
    ''' Aw_CoefsReset first and clears this flag only on success.
    ''' </summary>
    Private myCoefsResetRequestFlag As Boolean

    ''' <summary>
    ''' Scratch array shared by the validators and Get_Aw; its contents are valid only right after
    ''' the Split that fills it.
    ''' </summary>
    Private splitdt() As String
    ''' <summary>
    ''' Aw_Std and Aw_Ave are indexed by point number 1 to 3; element 0 is left unused.
    ''' </summary>
    Private Aw_Std() As Single = New Single(3) {}
    Private Aw_Ave() As Single = New Single(3) {}       ' avewrage value for each point
    ''' <summary>
    ''' Segments 1 and 2 are used; segment i covers readings from point i to point i+1, and element
    ''' 0 is left unused.
    ''' </summary>
    Private AwCoefs() As AwAdjustCoefs_t = New AwAdjustCoefs_t(2) {}

    ''' <summary>
    ''' CSV text built by the FileSave_* helpers and written in one piece by FileResult_DataSave.
    ''' </summary>
    Private FileSaveData As String

    ''' <summary>
    ''' Row controls created in Load; the array index is the point number and matches the "_n"
    ''' suffix of each control name.
    ''' </summary>
    Private LblPointNo() As System.Windows.Forms.Label
    Private TxtStdAw() As System.Windows.Forms.TextBox
    Private TxtAw() As System.Windows.Forms.TextBox

#Region "Upgrade Support"
    Private Shared m_vb6FormDefInstance As FrmCal_Aw
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Lazily creates the shared form and creates a new one once the previous instance has been
    ''' disposed, so a caller always gets an instance that can be shown.
    ''' </summary>
    Public Shared Property DefInstance() As FrmCal_Aw
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' True only while the constructor runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmCal_Aw()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As FrmCal_Aw)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region

#Region "Form - Initialize"
    ''' <summary>
    ''' Builds three rows of label, standard box and measured box, and wires the shared validation
    ''' handlers to each box.
    ''' </summary>
    Private Sub FrmCal_Aw_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim top As Integer
        Dim pitch As Integer
        Dim pntno_size As System.Drawing.Size
        Dim std_size As System.Drawing.Size
        Dim aw_size As System.Drawing.Size

        pntno_size = New System.Drawing.Size(47, 19)
        std_size = New System.Drawing.Size(88, 19)
        aw_size = New System.Drawing.Size(80, 19)

        ' Stays False until Shown finishes, so line-type changes made during setup do not request
        ' a coefficient reset.
        myFormReady = False

        Make_cboLineType_List()

        mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
        myCalAwFlag = False
        mySampleFinishFlag = False

        ' ReDim(3) gives indices 0 to 3; only 1 to 3 are filled, so the index equals the point
        ' number.
        ReDim LblPointNo(3)
        ReDim TxtStdAw(3)
        ReDim TxtAw(3)

        top = 0
        pitch = 19
        Me.SuspendLayout()
        For i = 1 To 3
            ' label object
            LblPointNo(i) = New System.Windows.Forms.Label
            With LblPointNo(i)
                .Name = "lblPointNo_" & i.ToString
                ' Rows are 19 px apart: points 1 to 3 sit at y = 0, 19 and 38, with columns at x =
                ' 0, 47 and 132.
                .Location = New System.Drawing.Point(0, top + pitch * (i - 1))
                .Size = pntno_size
                .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                .Text = i.ToString
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With

            ' Textbox object
            TxtStdAw(i) = New System.Windows.Forms.TextBox
            With TxtStdAw(i)
                .Location = New System.Drawing.Point(47, top + pitch * (i - 1))
                ' The "_i" suffix is parsed back into the point number by the validation handlers,
                ' so renaming these controls would break those handlers.
                .Name = "TxtStdAw_" & i.ToString
                .Size = std_size
                .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                ' Standard boxes get TabIndex 1 to 3 and measured boxes 4 to 6, so tabbing goes
                ' down the standard column first.
                .TabIndex = i
                .Text = ""
                .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            End With
            AddHandler TxtStdAw(i).Validating, AddressOf TxtStdAw_Validating
            AddHandler TxtStdAw(i).Validated, AddressOf TxtStdAw_Validated

            TxtAw(i) = New System.Windows.Forms.TextBox
            With TxtAw(i)
                .Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
                .Name = "TxtAw_" & i.ToString
                .Location = New System.Drawing.Point(132, top + pitch * (i - 1))
                .Size = aw_size
                .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                .TabIndex = i + 3
                .MaxLength = 10
                .Text = ""
                .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            End With
            AddHandler TxtAw(i).Validating, AddressOf TxtAw_Validating
            AddHandler TxtAw(i).Validated, AddressOf TxtAw_Validated
        Next

        PnlSample.Controls.AddRange(LblPointNo)
        PnlSample.Controls.AddRange(TxtStdAw)
        PnlSample.Controls.AddRange(TxtAw)

        Me.ResumeLayout()
    End Sub

    Private Sub FrmCal_Aw_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim i As Integer

        ' Measured boxes start empty and read-only; only the title-label unlock makes them
        ' writable.
        For i = 1 To 3
            TxtAw(i).Text = ""
            TxtAw(i).ReadOnly = True
        Next

        MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)

        ' The registry loads fill SetData, so they must run before the control assignments below,
        ' which read it.
        Reg_Load_CalMode()
        Reg_Load_Aw_LineType()
        Reg_Load_SerialNo()

        ' Measure mode
        Select Case SetData.CalMode
            ' Only mode 1 needs action here; any other value leaves the mode radio buttons as they
            ' are.
            Case 1
                OptCalMode_Stability.Checked = True
        End Select

        ' AW line type selection
        CboLineType.SelectedIndex = SetData.Aw_LineType

        ' Sample time
        UdSampleTime.Value = SetData.SampleTime

        ' Std Aw input
        For i = 1 To 3
            TxtStdAw(i).Text = SetData.StdAw(i).ToString("0.000")
        Next

        UdSampleTime.Value = SetData.SampleTime

        ' A condition of 1 selects the stability-time criterion; any other value leaves that radio
        ' group unchanged.
        If SetData.StabilityModeCondition = 1 Then
            OptStabilityTime.Checked = True
        End If

        LblJudgeTime.Text = DeviceInfo.JudgeTime.ToString
        LblJudgeRange.Text = DeviceInfo.JudgeRange.ToString("0.0000")

        UdSerialNo.Value = SetData.SerialNo

        Call MakeOperator()

        ' The manual calculate button is shown only when SystemPassword equals the fixed value
        ' compared here.
        If SystemPassword = "sst" Then
            BtnCal.Visible = True
        Else
            BtnCal.Visible = False
        End If

        myFormReady = True
    End Sub

    Private Sub FrmCal_Aw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab and Shift+Enter like Shift+Tab; Handled keeps the key from reaching
        ' the focused control.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(Not e.Shift)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Form - Sample time input"

    Private Sub UdSampleTime_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles UdSampleTime.Validated
        ' Stored in minutes; the sampling code multiplies it by 60 to get seconds.
        SetData.SampleTime = UdSampleTime.Value
        Reg_Save_SampleTime()
    End Sub
#End Region

#Region "Form - Std Aw input"

    ''' <summary>
    ''' Gets the point from the box name, for example "TxtStdAw_2" gives 2. Numeric text is stored
    ''' in Aw_Std. Empty text is accepted but does not update Aw_Std. Any other text cancels, so
    ''' focus stays in the box.
    ''' </summary>
    Private Sub TxtStdAw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim myTextbox As System.Windows.Forms.TextBox
        Dim myPoint As Integer

        myTextbox = CType(sender, System.Windows.Forms.TextBox)
        splitdt = myTextbox.Name.Split("_"c)
        myPoint = CInt(splitdt(1))
        If IsNumeric(myTextbox.Text) Then
            Aw_Std(myPoint) = CSng(myTextbox.Text)
        Else
            If myTextbox.Text <> "" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TxtStdAw_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myTextbox As System.Windows.Forms.TextBox
        Dim myPoint As Integer

        myTextbox = CType(sender, System.Windows.Forms.TextBox)
        splitdt = myTextbox.Name.Split("_"c)
        myPoint = CInt(splitdt(1))
        ' Rewrites the box from Aw_Std in 0.000 form, so "0.5" becomes "0.500" and an emptied box
        ' shows that point's stored value again.
        TxtStdAw(myPoint).Text = Aw_Std(myPoint).ToString("0.000")
    End Sub
#End Region

#Region "Form - Measure Aw input"
    ''' <summary>
    ''' Same parsing as the standard boxes, but numeric text is stored in Aw_Ave.
    ''' </summary>
    Private Sub TxtAw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim myTextbox As System.Windows.Forms.TextBox
        Dim myPoint As Integer

        myTextbox = CType(sender, System.Windows.Forms.TextBox)
        splitdt = myTextbox.Name.Split("_"c)
        myPoint = CInt(splitdt(1))
        If IsNumeric(myTextbox.Text) Then
            Aw_Ave(myPoint) = CSng(myTextbox.Text)
        Else
            If myTextbox.Text <> "" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TxtAw_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myTextbox As System.Windows.Forms.TextBox
        Dim myPoint As Integer

        myTextbox = CType(sender, System.Windows.Forms.TextBox)
        splitdt = myTextbox.Name.Split("_"c)
        myPoint = CInt(splitdt(1))
        TxtAw(myPoint).Text = Aw_Ave(myPoint).ToString("0.000")

        ' Enables the calculate button once every active point has a value; this handler never
        ' disables it.
        If AwAve_ValueCheck() Then
            BtnCal.Enabled = True
        End If
    End Sub
#End Region

#Region "Form - Calibration start"
    Private Sub LblMeasureAwTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblMeasureAwTitle.Click
        Dim pointCount As Integer
        Dim i As Integer

        ' Unlocks manual entry of measured values only when SystemPassword equals the fixed value
        ' compared here.
        If SystemPassword = "sst" Then
            Aw_EditEnable = True

            ' Index 0, 1 or 2 gives 1, 2 or 3 points.
            pointCount = CboLineType.SelectedIndex + 1      'ComboBox index starts from 0

            For i = 1 To pointCount
                TxtAw(i).ReadOnly = False
                TxtAw(i).TabStop = True
            Next
            ' Rows beyond the active count are locked again.
            For i = pointCount + 1 To 3
                TxtAw(i).ReadOnly = True
                TxtAw(i).TabStop = False
            Next
        End If
    End Sub

    Private Sub CboLineType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboLineType.SelectedIndexChanged
        Dim pointCount As Integer
        Dim i As Integer

        ' Selection notice : display execution screen

        SetData.Aw_LineType = CboLineType.SelectedIndex                   ' Saving to SetData
        Reg_Save_Aw_LineType()                              ' Saving to Registry

        pointCount = SetData.Aw_LineType + 1                 ' ComboBox index starts from 0

        ' Active rows are enabled. Their measured boxes stay read-only unless manual entry was
        ' unlocked.
        For i = 1 To pointCount
            LblPointNo(i).Enabled = True
            TxtStdAw(i).Enabled = True
            TxtStdAw(i).TabStop = True
            TxtAw(i).Enabled = True
            If Aw_EditEnable Then
                TxtAw(i).ReadOnly = False
                TxtAw(i).TabStop = True
            Else
                TxtAw(i).ReadOnly = True
                TxtAw(i).TabStop = False
            End If
        Next
        ' Unused rows are disabled and lose their measured value. mySampleFinishFlag is cleared
        ' whenever fewer than three points are active, which stops Button_Enable from re-enabling
        ' file save and OK for the earlier run.
        For i = pointCount + 1 To 3
            LblPointNo(i).BackColor = System.Drawing.SystemColors.Control
            LblPointNo(i).Enabled = False
            TxtStdAw(i).Enabled = False
            TxtAw(i).Enabled = False
            TxtAw(i).ReadOnly = True
            TxtAw(i).TabStop = False
            TxtAw(i).Text = ""
            mySampleFinishFlag = False
        Next
        ' Saves the standard values to the registry.
        Reg_Save_StdAw()

        ' Only user changes made after Shown completes raise the reset request.
        If myFormReady Then
            myCoefsResetRequestFlag = True
        End If
    End Sub

    ''' <summary>
    ''' One button both starts and stops. While a point runs, the click arrives through DoEvents
    ''' inside the sampling loop and takes the BUSY branch.
    ''' </summary>
    Private Sub BtnStartStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStartStop.Click
        Dim awval As Single
        Dim res(3) As Integer
        Dim i As Integer
        Dim calMode As Integer
        Dim pointCount As Integer

        calMode = 0
        If OptCalMode_Stability.Checked Then calMode = 1
        pointCount = CboLineType.SelectedIndex + 1

        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_NONE
                ' Standard values must strictly increase across the active points: 0.330, 0.750,
                ' 0.750 is rejected at point 3 because equal is not greater.
                awval = CSng(TxtStdAw(1).Text)
                For i = 2 To pointCount
                    If awval < CSng(TxtStdAw(i).Text) Then      ' not "<="
                        awval = CSng(TxtStdAw(i).Text)
                    Else
                        Call DispMessage_Error_MultiPoint_StdAw_Setting()
                        Exit Sub
                    End If
                Next

                ' A pending coefficient reset is sent before sampling; a return of 0 aborts the
                ' start and leaves the request pending.
                If myCoefsResetRequestFlag = True Then
                    If Aw_CoefsReset(calMode) = 0 Then
                        Exit Sub
                    Else
                        myCoefsResetRequestFlag = False
                    End If
                End If

                ' Measurement start
                If mySampleFinishFlag = True Then
                    ' Re-sampling after a finished run requires the user's confirmation.
                    If DispMessage_Query_ReSampling() = vbNo Then
                        Exit Sub
                    End If
                End If

                LblMessage.Text = My.Resources.MSG_NO_SAMPLE

                mySampleFinishFlag = False
                TxtResult.Text = ""
                For i = 1 To 3
                    TxtAw(i).Text = ""
                Next

                BtnCal.Enabled = False
                BtnFileSave.Enabled = False
                BtnOK.Enabled = False

                ' Points are sampled in order, and each call blocks until that point ends.
                For i = 1 To pointCount
                    Call DispMessage_Info_Point(i)
                    ' OnePoint_ManualSamplingProc returns -1 on a device or communication failure,
                    ' 1 when the point finished, and 2 when the user stopped it.
                    res(i - 1) = OnePoint_ManualSamplingProc(i)
                    Select Case res(i - 1)
                        Case -1         'Error stop
                            Call OnePoint_SamplingStop()
                            Exit Sub
                        Case 0          'Failure Stop
                            LblMessage.Text = My.Resources.MSG_ERROR_SAMPLE
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                        Case 1          'Success finish
                            Select Case mySampleStatus
                                Case EnumSampleStatus.mcSAMPLE_STOP
                                    LblMessage.Text = My.Resources.MSG_STOP_SAMPLE
                                Case EnumSampleStatus.mcSAMPLE_FINISH
                                    ' After the last point, coefficients are calculated
                                    ' automatically from the values left in the measured boxes.
                                    If i = pointCount Then
                                        mySampleFinishFlag = True
                                        Call DispMessage_Finish_AllPoint()

                                        Call Coefs_Cal()
                                        GrpInfo.Enabled = True

                                        ' 2022_02_22
                                        BtnGetCellData.Enabled = False

                                    End If
                            End Select
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                        ' A user stop abandons the remaining points.
                        Case 2          'User Cancel
                            LblMessage.Text = My.Resources.MSG_CANCEL_SAMPLE
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                            Exit Sub
                    End Select
                Next

            ' This click arrived during sampling. Setting STOP makes the loop end at its next
            ' status check.
            Case EnumSampleStatus.mcSAMPLE_BUSY        'Manual Sample Stop proccessing
                Call OnePoint_SamplingStop()
                Exit Sub
            Case Else
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE

        End Select
    End Sub
#End Region

#Region "Form - calcurate coefs"
    ''' <summary>
    ''' Calculates coefficients from whatever is currently in the boxes, for values that were typed
    ''' in by hand.
    ''' </summary>
    Private Sub BtnCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCal.Click
        Call Coefs_Cal()
        GrpInfo.Enabled = True

        ' 2022_02_22
        BtnGetCellData.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the active points from the text boxes, records the inputs, fits one linear segment per
    ''' pair of adjacent points, and lists the coefficients in both the on-screen result and the CSV
    ''' buffer.
    ''' </summary>
    Private Sub Coefs_Cal()
        Dim aveStep As Single
        Dim i As Integer
        Dim pointCount As Integer
        Dim data As String

        pointCount = CboLineType.SelectedIndex + 1      ' ComboBox index starts from 0

        ' Non-numeric text in either box counts as 0.
        For i = 1 To pointCount
            ' Std Aw value
            If IsNumeric(TxtStdAw(i).Text) Then
                Aw_Std(i) = CSng(TxtStdAw(i).Text)
            Else
                Aw_Std(i) = 0
            End If

            ' Measurement value
            If IsNumeric(TxtAw(i).Text) Then
                Aw_Ave(i) = CSng(TxtAw(i).Text)
            Else
                Aw_Ave(i) = 0
            End If
        Next

        ' saving to setdata
        For i = 1 To pointCount
            ' Only the active points' standards are written back.
            SetData.StdAw(i) = Aw_Std(i)
        Next
        ' saving to registry
        Reg_Save_StdAw()

        ' Result
        ' Result writing  - heder 
        CalResult_Header()
        ' Result writing - file save
        FileSave_Header()
        'Calibration line information
        data = My.Resources.TITLE_CALIB_LINE_TYPE & "," & USER_LINE_TYPE(CboLineType.SelectedIndex)
        CalResult_Add(data)
        FileSave_Add(data)
        FileSave_Add(My.Resources.TITLE_MEASURE_DATA_FILE_NAME)
        ' Standard values and average values for each point
        FileSave_Add(My.Resources.TITLE_CALDATA_ITEM_TITLE)

        ' One row per point as "point,std,ave", for example "2,0.500,0.520".
        For i = 1 To pointCount
            data = i.ToString & "," & Aw_Std(i).ToString("0.000") & "," & Aw_Ave(i).ToString("0.000")
            ' Result writing - file save
            FileSave_Add(data)
        Next
        FileSave_Add("")

        ' Each segment starts with a = 1, b = 0 and Aw = 1, which maps a reading to itself; a
        ' segment keeps these defaults if it is not computed below.
        For i = 1 To 2
            AwCoefs(i).a = 1
            AwCoefs(i).b = 0
            AwCoefs(i).Aw = 1
        Next

        ' A single point gives a gain only: Std 0.500 and Ave 0.520 give a = 0.96154 and b = 0.
        ' That segment is copied into slot 2, so both slots are equal.
        If pointCount = 1 Then
            'when the number of sensors to calibrate one
            AwCoefs(1).a = Aw_Std(1) / Aw_Ave(1)
            AwCoefs(1).b = 0
            AwCoefs(1).Aw = 1
            AwCoefs(2) = AwCoefs(1)

        Else
            ' Example with three points, Std 0.1, 0.5, 0.9 and Ave 0.12, 0.52, 0.88. Segment 1:
            ' step 0.40, a = 1.0, b = -0.02, Aw = 0.52. Segment 2: step 0.36, a = 1.11111, b =
            ' -0.07778, Aw = 1. With two points, only segment 1 is fitted and segment 2 keeps its
            ' defaults.
            For i = 1 To pointCount - 1
                aveStep = Aw_Ave(i + 1) - Aw_Ave(i)
                ' Two equal averages would divide by zero, so that segment keeps its defaults.
                If aveStep <> 0 Then
                    ' Aw holds the measured value at the segment's upper point; the last fitted
                    ' segment gets 1 instead.
                    If i = pointCount - 1 Then
                        AwCoefs(i).Aw = 1
                    Else
                        AwCoefs(i).Aw = Aw_Ave(i + 1)
                    End If
                    ' Calcurate coefs a & b
                    AwCoefs(i).a = (Aw_Std(i + 1) - Aw_Std(i)) / aveStep
                    ' b makes the line pass through (Ave(i), Std(i)); together with a, it also
                    ' passes through (Ave(i+1), Std(i+1)).
                    AwCoefs(i).b = Aw_Std(i) - AwCoefs(i).a * Aw_Ave(i)

                End If
            Next
        End If

        ' Result  - header
        CalResult_Add(My.Resources.TITLE_CALIB_COEFS)
        ' Result writing - file save
        FileSave_Add(My.Resources.TITLE_CALIB_COEFS)

        ' Calcuration result coefficients
        If pointCount = 1 Then
            data = "a1" & "," & AwCoefs(1).a.ToString("0.00000")
            'Result writing
            CalResult_Add(data)
            ' Result writing - file save
            FileSave_Add(data)
            data = "b1" & "," & AwCoefs(1).b.ToString("0.00000")
            'Result writing
            CalResult_Add(data)
            ' Result writing - file save
            FileSave_Add(data)
            data = "Aw1" & "," & AwCoefs(1).Aw.ToString("0.000")
            'Result writing
            CalResult_Add(data)
            ' Result writing - file save
            FileSave_Add(data)
        Else
            ' With two points only segment 1 is listed, although all of AwCoefs is passed to the
            ' device on OK.
            For i = 1 To pointCount - 1
                'a
                data = "a" & i.ToString & "," & AwCoefs(i).a.ToString("0.00000")
                'Result writing
                CalResult_Add(data)
                ' Result writing - file save
                FileSave_Add(data)
                'b
                data = "b" & i.ToString & "," & AwCoefs(i).b.ToString("0.00000")
                'Result writing
                CalResult_Add(data)
                ' Result writing - file save
                FileSave_Add(data)
                'Aw
                data = "Aw" & i.ToString & "," & AwCoefs(i).Aw.ToString("0.000")
                'Result writing
                CalResult_Add(data)
                ' Result writing - file save
                FileSave_Add(data)
            Next
        End If
        CalResult_Add("")
        FileSave_Add("")

        Call MyDispMessage(EnumMSGID.MSGID_FINISH_CAL_COEFS)

        ' File save and OK become available only after a calculation.
        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub
#End Region

#Region "Form - File Save"
    ' save data file of the calibration results that have been performed
    Private Sub BtnFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFileSave.Click
        ' FileResult_DataSave returns 0 when saved, 1 when writing threw, and 2 when the dialog
        ' was cancelled.
        Dim rc As Integer
        Dim init_filename As String

        ' The suggested name carries the current time as yyyyMMddHHmmss.
        init_filename = "AwCal_" & Now.ToString("yyyyMMddHHmmss") & ".csv"
        ' CSV file save
        rc = FileResult_DataSave(init_filename)

        Select Case rc
            Case 0
                Call DispMessage_Finish_CalData_FileSave()           ' Saving finished
            Case 1
                Call DispMessage_Error_FileSave()                    ' Failed to save
            Case 2
                Call DispMessage_Cancel_FileSave()                   ' Canceled the save
        End Select
    End Sub
#End Region

#Region "Form - Get Cell Data"
    ''' <summary>
    ''' Reads the serial number, comment and operator name from the device into the form.
    ''' </summary>
    Private Sub BtnGetCellData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGetCellData.Click
        Dim loopmode As Integer
        Dim state As EnumCOMM_RESPONSE
        Dim response As String

        ' All controls are disabled while communicating and restored afterwards. Usb_DeviceClose
        ' runs even when the device check failed.
        Button_Disable()
        If Comm_DeviceCheck() = EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            RetryCount = 0
            ' loopmode -1 keeps polling, 0 means failure and 1 means success; only timeouts are
            ' retried, up to RETRY_MAX.
            loopmode = -1
            Do
                Application.DoEvents()
                response = ""
                state = Comm_RCD(response)
                Select Case state
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Dim splitdt() As String

                        splitdt = response.Split(CChar(","))
                        ' Field 1 holds the serial number, and fields 19 and 20 give the comment
                        ' and operator from their first 16 characters, trimmed. Substring(0, 16)
                        ' needs at least 16 characters in each field.
                        UdSerialNo.Value = CInt(splitdt(1))
                        TxtComment.Text = Trim(splitdt(19).Substring(0, 16))
                        CboOperatorName.Text = Trim(splitdt(20).Substring(0, 16))
                        loopmode = 1    'Exit loop and return Sucsess

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                        loopmode = 0    'Exit loop and return Failure

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                        loopmode = 0    'Exit loop and return Failure

                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        Call DispMessage_Error_NotAccept()
                        loopmode = 0    'Exit loop and return Failure

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            Call DispMessage_Error_CommTimeout()
                            loopmode = 0        'Exit loop and return Failure
                        End If

                    Case Else
                        loopmode = 0        'Exit loop and return Failure

                End Select
            Loop While loopmode = -1

        End If
        Call Usb_DeviceClose()
        Button_Enable()
    End Sub
#End Region

#Region "Form - OK/Cancel"

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim i As Integer

        ' All settings are copied into SetData before the device write, because Set_AwCoefs sends
        ' SetData along with the coefficients.
        SetData.CalMode = myCalAwMode
        SetData.Aw_LineType = CboLineType.SelectedIndex             ' AW line type
        SetData.SerialNo = UdSerialNo.Value
        SetData.SampleTime = UdSampleTime.Value

        For i = 1 To 3
            ' All three standard boxes are converted, including disabled rows.
            SetData.StdAw(i) = CSng(TxtStdAw(i).Text)
        Next

        ' Registry saves and operator updates happen only when the device accepted the
        ' coefficients (return 1). On failure the form stays as it is.
        If Set_AwCoefs(SetData, AwCoefs) = 1 Then

            Reg_Save_CalMode()
            Reg_Save_Aw_LineType()
            Reg_Save_SerialNo()
            Reg_Save_SampleTime()
            Reg_Save_StdAw()

            ' Operator names processings
            Call Update_OperatorInfo()

            ' Yes clears the results and measured boxes for another calibration; No closes the
            ' form.
            Select Case DispMessage_Query_NextCal()
                Case vbYes
                    ' calibration
                    mySampleFinishFlag = False

                    TxtResult.Text = ""
                    For i = 1 To 3
                        TxtAw(i).Text = ""
                    Next

                    Call Button_Enable()
                    Exit Sub

                Case vbNo
                    ' closing
                    Me.Close()
                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes only after the user confirms.
        If DispMessage_Query_CalcHumi_Cancel() = vbYes Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Form - Comment, OperatorName"

    Private Sub TxtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtComment.GotFocus
        With TxtComment
            ' The IME is switched off and then disabled, so only direct keyboard input reaches the
            ' comment.
            .ImeMode = ImeMode.Off
            .ImeMode = ImeMode.Disable
        End With
    End Sub

    Private Sub TxtComment_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtComment.Validating
        ' Text rejected by IsAscNum shows an error and keeps focus in the box.
        If IsAscNum(TxtComment.Text) = False Then
            DispMessage_Error_String()
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "Communicate with Cell"

    ''' <summary>
    ''' Returns Comm_RMH's nonzero code unchanged. Otherwise it returns the status digit taken from
    ''' the second character of the first field. aw is written only when that digit is 0.
    ''' </summary>
    Private Function Get_Aw(ByVal mode As Integer, ByRef aw As Single) As Integer
        Dim response As String
        Dim return_code As Integer
        Dim state As EnumCOMM_RESPONSE

        response = ""
        return_code = Comm_RMH(mode, response)
        If return_code <> 0 Then
            Get_Aw = return_code
            Exit Function
        End If

        splitdt = response.Split(","c)
        ' Per the inline note, a status of 0 means a reading is present.
        state = CInt(splitdt(0).Substring(1, 1))        ' ok=0, ng=1, start=2

        If state = 0 Then
            ' The first four characters of field 1 are divided by 1000, so "0852" gives 0.852.
            aw = CSng(splitdt(1).Substring(0, 4)) / 1000 ' Resolution to 3 decimal places
        End If
        Get_Aw = state
    End Function

    ''' <summary>
    ''' Sends SetData, the coefficients and the trimmed comment and operator name through Comm_WHC.
    ''' Returns 1 when the device answered OK and 0 otherwise. Timeouts are retried up to RETRY_MAX,
    ''' and the device is closed on every path.
    ''' </summary>
    Private Function Set_AwCoefs(ByVal setdt As ClsSetData, ByVal coefs() As AwAdjustCoefs_t) As Integer
        Dim state As EnumCOMM_RESPONSE
        Dim response As String
        Dim loopmode As Integer

        If Comm_DeviceCheck() <> EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            loopmode = 0
        Else
            RetryCount = 0
            loopmode = -1
            Do
                Application.DoEvents()
                response = ""
                state = Comm_WHC(setdt, coefs, Trim(TxtComment.Text), Trim(CboOperatorName.Text), response)
                Select Case state
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        loopmode = 1        ' Exit loop and return Sucsess
                        Call MyDispMessage(EnumMSGID.MSGID_FINISH_HUMI_COEFS)
                        Call DispMessage_Finish_AwCoefsSet(loopmode)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                        loopmode = 0        ' Exit loop and return Failure
                        Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
                        Call DispMessage_Finish_AwCoefsSet(loopmode)
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        loopmode = 0        ' Exit loop and return Failure
                        Call MyDispMessage(EnumMSGID.MSGID_ERROR_NOTACCEPT)
                        Call DispMessage_Error_NotAccept()
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                        loopmode = 0        ' Exit loop and return Failure
                        Call MyDispMessage(EnumMSGID.MSGID_ERROR_HUMI_COEFS)
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            loopmode = 0        ' Exit loop and return Failure
                            Call DispMessage_Error_NoResponse()
                        End If
                    Case Else
                        loopmode = 0        'Exit loop and return Failure
                End Select
            Loop While loopmode = -1
        End If

        Call Usb_DeviceClose()
        Set_AwCoefs = loopmode

    End Function
#End Region

#Region "Measure Timer"
    ''' <summary>
    ''' Disabling before enabling restarts the interval from now rather than continuing an earlier
    ''' cycle.
    ''' </summary>
    Private Sub Start_MeasureTimer()
        With TmrMeasure
            ' 500 ms cycle timer
            .Enabled = False
            .Interval = 500
            .Enabled = True
        End With
    End Sub

    Private Sub Stop_MeasureTimer()
        TmrMeasure.Enabled = False
    End Sub

    ''' <summary>
    ''' Only sets the flag. The sampling loop waits for it and clears it, so readings are requested
    ''' at most once per 500 ms, and ticks that arrive during a slow request merge into one.
    ''' </summary>
    Private Sub TmrMeasure_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrMeasure.Tick
        ' Aw measurement with 500 millisecond cycle
        myMeasureFlag = True        ' Execute measurement process
    End Sub
#End Region

#Region "Sampling Interval Timer"
    Private Sub Start_SampleTimer()
        With TmrSampleInterval
            ' 1 second cycle timer
            .Enabled = False
            .Interval = 1000
            .Enabled = True
        End With
    End Sub
    Private Sub Stop_SampleTimer()
        TmrSampleInterval.Enabled = False
    End Sub
    Private Sub TmrSampleInterval_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrSampleInterval.Tick
        ' In stability mode with the stability-time criterion, the stability counter advances;
        ' otherwise the sample-time counter does. The sampling loop checks the counters with >=.
        If (OptCalMode_Stability.Checked And OptStabilityTime.Checked) Then
            myStabilityTime += 1     ' Second order clock
            If myStabilityTime = myStabilityTime_Limit Then
                mySampleTimeoutFlag = True
                Exit Sub
            End If
        Else
            mySampleTime += 1        ' Second order clock
            If mySampleTime = mySampleTime_Limit Then
                mySampleTimeoutFlag = True
            End If
        End If
    End Sub
#End Region

#Region "Enable / Disable Button"

    ''' <summary>
    ''' Disables everything, Cancel included; used while reading cell data.
    ''' </summary>
    Private Sub Button_Disable()
        GrpModeSelect.Enabled = False
        GrpSampleSet.Enabled = False
        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False
        BtnCal.Enabled = False
        BtnFileSave.Enabled = False
        BtnGetCellData.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Leaves GrpSample and the Start/Stop button enabled so a running point can be stopped.
    ''' </summary>
    Private Sub Button_Disable_Start()
        GrpModeSelect.Enabled = False
        GrpSampleSet.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False
        If OptCalMode_Stability.Checked Then
            GrpStabilityModeCondition.Enabled = False
        End If
        BtnCal.Enabled = False
        BtnFileSave.Enabled = False
        BtnGetCellData.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Calculate depends on whether the measured values are filled; file save and OK depend on
    ''' whether all points finished.
    ''' </summary>
    Private Sub Button_Enable()
        GrpModeSelect.Enabled = True
        GrpSampleSet.Enabled = True
        GrpSample.Enabled = True
        UdSampleTime.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True
        If OptCalMode_Stability.Checked Then
            GrpStabilityModeCondition.Enabled = True
        End If
        BtnCal.Enabled = AwAve_ValueCheck()
        BtnGetCellData.Enabled = True
        BtnFileSave.Enabled = mySampleFinishFlag
        BtnOK.Enabled = mySampleFinishFlag
        BtnCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns False as soon as an active measured box is empty, and True when every active box has
    ''' text.
    ''' </summary>
    Private Function AwAve_ValueCheck() As Boolean
        Dim i As Integer
        Dim maxpoint As Integer

        AwAve_ValueCheck = False

        maxpoint = CboLineType.SelectedIndex + 1
        If maxpoint = 1 Then
            If Trim(TxtAw(1).Text = "") Then Exit Function
        Else
            For i = 1 To maxpoint
                If Trim(TxtAw(i).Text = "") Then Exit Function
            Next
        End If
        AwAve_ValueCheck = True
    End Function

    ''' <summary>
    ''' Item order matches the index rule used throughout: index 0, 1 or 2 means 1, 2 or 3 points.
    ''' </summary>
    Private Sub Make_cboLineType_List()
        ' AW-Line type items
        With CboLineType
            .Items.Clear()
            .Items.Add(My.Resources.USER_LINE_TYPE_0)
            .Items.Add(My.Resources.USER_LINE_TYPE_1)
            .Items.Add(My.Resources.USER_LINE_TYPE_2)
        End With
    End Sub

#End Region

#Region "Reset Coefs Aw1 & Aw2"
    ''' <summary>
    ''' Returns 1 when the device accepted the reset and 0 on failure, a value error included.
    ''' </summary>
    Private Function Aw_CoefsReset(ByVal mode As Integer) As Integer
        Dim state As EnumCOMM_RESPONSE
        Dim response As String
        Dim loopmode As Integer

        ' Sends Comm_HCI with the mode and sets myCalAwFlag on success. Timeouts are retried up to
        ' RETRY_MAX, and the device is closed whether or not the check passed.
        If Comm_DeviceCheck() = EnumDEVICE_CHECK.DEVICE_CHECK_OK Then
            RetryCount = 0
            loopmode = -1
            Do
                Application.DoEvents()
                response = ""
                state = Comm_HCI(mode, response)
                Select Case state
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        myCalAwFlag = True
                        loopmode = 1
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        loopmode = 0        'Exit loop and return Failure
                        Call DispMessage_Error_NotAccept()
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                        loopmode = 0        'Exit loop and return Failure
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            loopmode = 0        'Exit loop and return Failure
                            Call DispMessage_Error_CommTimeout()
                        End If
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_VALUE
                        loopmode = 0        'Exit loop and return Failure
                    Case Else
                        loopmode = 0        'Exit loop and return Failure
                End Select
            Loop While loopmode = -1
        End If

        Call Usb_DeviceClose()
        Aw_CoefsReset = loopmode
    End Function

#End Region

#Region "Operator Name box"
    ''' <summary>
    ''' Appends the stored operator names to the combo box; Shown calls it once.
    ''' </summary>
    Private Sub MakeOperator()
        Dim opname As String

        For Each opname In OperatorInfo.OperatorNames
            CboOperatorName.Items.Add(opname)
        Next
    End Sub
#End Region

#Region "Sample time processing"
#Region "Timer progress bar"

    ''' <summary>
    ''' Sets the maximum in seconds to match the counter that the loop will display: judge time in
    ''' stability-time mode, sample time otherwise.
    ''' </summary>
    Private Sub Set_Prgbar()
        With PrgSampleTime
            .Enabled = True
            If (OptCalMode_Stability.Checked And OptStabilityTime.Checked) Then
                .Maximum = SetData.JudgeTime * 60
            Else
                .Maximum = SetData.SampleTime * 60
            End If

            .Minimum = 0
            .Value = 0
        End With
    End Sub

    Private Sub Reset_PrgBar()
        With PrgSampleTime
            .Value = 0
            .Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Clamps the value because ProgressBar throws when Value exceeds Maximum.
    ''' </summary>
    Private Sub Disp_PrgBar(ByVal value As Integer)
        With PrgSampleTime
            If value > .Maximum Then value = .Maximum
            .Value = value
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Samples one point until its end condition is met and returns -1, 1 or 2. The loop polls the
    ''' device each time the measurement flag is set, keeps a ring of 12-reading averages for the
    ''' stability check, and ends when the Start/Stop click, an error or the time limit moves
    ''' mySampleStatus off BUSY.
    ''' </summary>
    Private Function OnePoint_ManualSamplingProc(ByVal Index As Integer) As Integer
        Dim ret_code As EnumCOMM_RESPONSE
        Dim awReading As Single
        Dim awave As Single
        Dim i As Integer
        Dim calMode As Integer

        ' Controls are disabled, but Start/Stop stays live.
        Call Button_Disable_Start()

        ' A failed device check skips to NGOUT and returns -1.
        If Comm_DeviceCheck() = EnumDEVICE_CHECK.DEVICE_CHECK_OK Then

            Set_Prgbar()
            BtnStartStop.Text = My.Resources.STR_STOP_BTN
            mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY
            Call MyDispMessage(EnumMSGID.MSGID_EXEC_SAMPLE)

            ' The counters are reset for each point.
            myAwAveCount = 0
            myAwSaveCount = 0
            mySampleTime = 0
            myStabilityTime = 0

            myMeasureFlag = False
            mySampleTimeoutFlag = False
            calMode = 0                 ' Quick Cal Mode
            If OptCalMode_Stability.Checked Then calMode = 1

            ' Sample time set
            mySampleTime_Limit = UdSampleTime.Value * 60

            ' Sampling start
            ' Stability Mode and Judgement Time is set
            myStabilityTime_Limit = DeviceInfo.JudgeTime * 60

            ' Judge time 5 gives 300 s, and 300 / 6 = 50 slots. Each slot holds one 12-reading
            ' average (12 × 500 ms = 6 s), so a full ring spans the judge time. The array gets 51
            ' elements (0 to 50).
            myAwSaveCount_Limit = CInt(myStabilityTime_Limit / 6) '10 pcs per minute
            ReDim myAw(myAwSaveCount_Limit)

            Call Start_MeasureTimer()                               ' Start measurement timer

            RetryCount = 0
            ' Repeats until a reading succeeds with result 0 or the status leaves BUSY; every
            ' tenth not-accepted reply shows a message.
            Do
                ' Waiting for the measurement timer
                Do Until (myMeasureFlag)
                    Application.DoEvents()
                Loop
                myMeasureFlag = False

                ret_code = Get_Aw(calMode, awReading)
                If ret_code = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT Then
                    RetryCount += 1
                    If RetryCount >= 10 Then
                        Call DispMessage_Error_NotAccept()
                        RetryCount = 0
                    End If
                End If

            Loop While ret_code <> 0 And mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY


            ' The ring is filled with the first reading so the spread starts at 0 and empty slots
            ' cannot skew the stability check.
            If mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY Then
                For i = 0 To myAwSaveCount_Limit
                    myAw(i) = awReading
                Next

                ' The one-second counting timer starts only after the first good reading.
                Call Start_SampleTimer()                            ' Start sampling timer

                Do While mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY                    ' Until the end of the counter (sampling time)
                    ' Waiting for the measurement timer
                    Do Until (myMeasureFlag)
                        Application.DoEvents()
                    Loop

                    myMeasureFlag = False

                    ' Timeouts are retried up to RETRY_MAX. Giving up leaves ret_code nonzero,
                    ' which becomes an error stop below.
                    RetryCount = 0
                    Do
                        Application.DoEvents()
                        ret_code = Get_Aw(calMode, awReading)

                        Select Case ret_code
                            Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                                RetryCount += 1
                                If RetryCount >= RETRY_MAX Then
                                    Exit Do
                                End If

                            Case EnumCOMM_RESPONSE.COMM_RES_OK ' 00.   normal end (aw/ave processings)
                                myAwAve(myAwAveCount) = awReading
                                myAwAveCount += 1
                                ' After every 12th reading, the average goes into the ring: 12
                                ' readings summing 10.2 store 0.850. The write index wraps to 0 on
                                ' reaching myAwSaveCount_Limit, so the last slot is set only by
                                ' the fills.
                                If myAwAveCount = 12 Then       ' Average Aw calcuration (12 point average)
                                    myAwAveCount = 0
                                    awave = 0
                                    For i = 0 To 11
                                        awave = awave + myAwAve(i)
                                    Next
                                    awave = awave / 12
                                    myAw(myAwSaveCount) = awave
                                    myAwSaveCount += 1
                                    If myAwSaveCount >= myAwSaveCount_Limit Then
                                        myAwSaveCount = 0
                                    End If
                                End If

                                ' The box shows the latest raw reading, not the average; Coefs_Cal
                                ' later reads this text.
                                TxtAw(Index).Text = awReading.ToString("0.000")
                                Exit Do

                            ' A not-accepted reply stops both timers and jumps straight to NGOUT.
                            Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                                Call DispMessage_Error_NotAccept()
                                Call Stop_MeasureTimer()
                                Call Stop_SampleTimer()
                                GoTo NGOUT
                            Case Else
                                ' Any other code marks an error stop.
                                mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
                                Exit Do
                        End Select
                    Loop While ret_code <> 0

                    If ret_code <> 0 Then
                        mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
                    End If

                    ' In Quick mode, the point ends once the sample time is reached; setting NONE
                    ' exits the loop.
                    If calMode = 0 Then
                        ' Quick Cal Mode
                        Disp_PrgBar(mySampleTime)
                        If mySampleTime >= mySampleTime_Limit Then
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                        End If
                    Else
                        ' Stability mode with the sample-time criterion ends on the same rule as
                        ' Quick mode.
                        If OptStabilityTime.Checked = False Then
                            Disp_PrgBar(mySampleTime)
                            If mySampleTime >= mySampleTime_Limit Then
                                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                            End If
                        Else
                            ' If the ring's spread exceeds JudgeRange (for example 0.848 to 0.853
                            ' against 0.002), the stability count restarts and the ring is
                            ' refilled with the latest average. The point ends only after
                            ' myStabilityTime_Limit seconds pass without such a reset.
                            If myAw.Max - myAw.Min > DeviceInfo.JudgeRange Then
                                myStabilityTime = 0
                                For i = 0 To myAwSaveCount_Limit
                                    myAw(i) = awave
                                Next
                            End If
                            Disp_PrgBar(myStabilityTime)
                            If myStabilityTime >= myStabilityTime_Limit Then
                                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                            End If
                        End If
                    End If
                Loop
            End If

            Call Stop_MeasureTimer()
            Call Stop_SampleTimer()

            ' STOP returns 2. ERROR_STOP falls through to NGOUT and returns -1. NONE is marked
            ' FINISH and returns 1.
            Select Case mySampleStatus
                Case EnumSampleStatus.mcSAMPLE_STOP
                    Call DispMessage_Stop_Sample()
                    Call MyDispMessage(EnumMSGID.MSGID_STOP_SAMPLE)
                    OnePoint_ManualSamplingProc = 2
                    GoTo FREXIT
                Case EnumSampleStatus.mcSAMPLE_ERROR_STOP
                    RetryCount = 0
                Case Else
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_FINISH
                    Call MyDispMessage(EnumMSGID.MSGID_FINISH_SAMPLE)
                    OnePoint_ManualSamplingProc = 1
                    GoTo FREXIT
            End Select
        End If

' Reached by GoTo or by falling through after a failed device check or an error stop.
NGOUT:
        Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
        OnePoint_ManualSamplingProc = -1                'Failure End

' Cleanup shared by every exit: progress bar, controls, button caption and device close.
FREXIT:
        Call Reset_PrgBar()
        Call Button_Enable()
        BtnStartStop.Text = My.Resources.STR_START_BTN
        Call Usb_DeviceClose()

    End Function

    ''' <summary>
    ''' Only sets the status; the running loop acts on it at its next check.
    ''' </summary>
    Private Sub OnePoint_SamplingStop()
        mySampleStatus = EnumSampleStatus.mcSAMPLE_STOP
    End Sub

    ''' <summary>
    ''' Sets both message labels for the given ID. MSGID_STOP_SAMPLE and IDs not listed leave both
    ''' labels unchanged.
    ''' </summary>
    Private Sub MyDispMessage(ByVal MsgId As EnumMSGID)
        Select Case MsgId
            Case EnumMSGID.MSGID_BLANK
                LblMessage.Text = ""
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_NO_SAMPLE
                LblMessage.Text = My.Resources.MSG_NO_SAMPLE
                LblSampleMessage.Text = My.Resources.MSG_NO_SAMPLE
            Case EnumMSGID.MSGID_NO_FINISH_POINT
                LblMessage.Text = My.Resources.MSG_NO_FINISH_POINT
                LblSampleMessage.Text = My.Resources.MSG_NO_FINISH_POINT
            Case EnumMSGID.MSGID_EXEC_SAMPLE
                LblMessage.Text = My.Resources.MSG_EXEC_SAMPLE
                LblSampleMessage.Text = My.Resources.MSG_EXEC_SAMPLE
            Case EnumMSGID.MSGID_FINISH_SAMPLE
                LblMessage.Text = My.Resources.MSG_FINISH_SAMPLE
                LblSampleMessage.Text = My.Resources.MSG_FINISH_SAMPLE
            Case EnumMSGID.MSGID_FINISH_CAL_COEFS
                LblMessage.Text = My.Resources.MSG_FINISH_CAL_COEFS
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_FINISH_HUMI_COEFS
                LblMessage.Text = My.Resources.MSG_FINISH_AW_COEFS
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_ERROR_COMM
                LblMessage.Text = My.Resources.MSG_ERROR_COMM
                LblSampleMessage.Text = My.Resources.MSG_ERROR_COMM
            Case EnumMSGID.MSGID_ERROR_HUMI_COEFS
                LblMessage.Text = My.Resources.MSG_ERROR_HUMI_COEFS
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_ERROR_NOTACCEPT
                LblMessage.Text = My.Resources.MSG_ERROR_NOTACCEPT
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_STOP_SAMPLE

        End Select
    End Sub
#End Region

#Region "Operator Name"
    Private Sub CboOperatorName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOperatorName.KeyDown
        ' Enter validates the typed name and adds it to the list.
        If e.KeyCode = Keys.Enter Then
            If IsAscNum(CboOperatorName.Text) = False Then
                DispMessage_Error_String()
            Else
                Call OperatorName_Add(CboOperatorName.Text)
            End If
        End If
    End Sub

    Private Sub CboOperatorName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboOperatorName.Validating
        If IsAscNum(CboOperatorName.Text) = False Then
            DispMessage_Error_String()
            e.Cancel = True
        Else
            Call OperatorName_Add(CboOperatorName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Trims the name, adds it when no identical item exists, and selects it in both cases, so the
    ''' list gets no duplicate entries.
    ''' </summary>
    Private Sub OperatorName_Add(ByVal Name As String)
        Dim idx As Integer
        With CboOperatorName
            ' Operator names processings
            .Text = Trim(Name)
            idx = .Items.IndexOf(.Text)
            If idx = -1 Then
                'Add CboOperatorName list 
                .Items.Add(.Text)
                .SelectedItem = .Text
            Else
                .SelectedItem = .Text
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the stored name list from the combo items, skipping blanks, but only when the list
    ''' has items; the last operator is always saved.
    ''' </summary>
    Private Sub Update_OperatorInfo()
        Dim i As Integer
        With OperatorInfo
            If CboOperatorName.Items.Count > 0 Then
                .OperatorNames = Nothing
                .OperatorNames = New Collection
                For i = 0 To CboOperatorName.Items.Count - 1
                    If Trim(CboOperatorName.Items(i).ToString) <> "" Then
                        .OperatorNames.Add(CboOperatorName.Items(i))
                    End If
                Next
            End If

            .LastOperator = CboOperatorName.Text
            Reg_Save_OperatorInfo()
        End With
    End Sub

#End Region

#Region "CalResult"
    Private Sub CalResult_Clear()
        TxtResult.Text = ""
        TxtResult.Refresh()
    End Sub

    ''' <summary>
    ''' Writes "title,value" lines for date, operator, serial number and comment, then a blank line.
    ''' </summary>
    Private Sub CalResult_Header()
        'Clear Calibration Result
        CalResult_Clear()
        CalResult_Add(My.Resources.TITLE_CALIB_DATE & "," & DateTimePicker.Text)
        CalResult_Add(My.Resources.TITLE_OPERATOR_NAME & "," & CboOperatorName.Text)
        CalResult_Add(My.Resources.TITLE_SERIAL_NO & "," & UdSerialNo.Value.ToString(SERIAL_NO_FORMAT))
        CalResult_Add(My.Resources.TITLE_COMMENT & "," & TxtComment.Text)
        CalResult_Add("")           ' Add to end of the line
    End Sub
    Private Sub CalResult_Add(ByVal str As String)
        ' Refresh repaints at once, since callers may run inside long loops.
        TxtResult.Text &= str & vbCrLf
        TxtResult.Refresh()
    End Sub

    Private Sub CalResult_Insert(ByVal str As String)
        ' Prepends a line; used to put the saved file name at the top of the display only, not
        ' into the file.
        TxtResult.Text = str & vbCrLf & TxtResult.Text
        TxtResult.Refresh()
    End Sub
#End Region

#Region "FileSave"
    Private Sub FileSave_Clear()

        FileSaveData = ""

    End Sub

    ''' <summary>
    ''' Operator and comment are wrapped in double quotes so commas in them do not split the CSV
    ''' fields.
    ''' </summary>
    Private Sub FileSave_Header()
        FileSave_Clear()
        FileSave_Add(My.Resources.TITLE_CALIB_DATE & "," & DateTimePicker.Text)
        FileSave_Add(My.Resources.TITLE_OPERATOR_NAME & ",""" & CboOperatorName.Text & """")
        FileSave_Add(My.Resources.TITLE_SERIAL_NO & "," & UdSerialNo.Value.ToString(SERIAL_NO_FORMAT))
        FileSave_Add(My.Resources.TITLE_COMMENT & ",""" & TxtComment.Text & """")
        FileSave_Add("")           ' Add to end of the line
    End Sub
    Private Sub FileSave_Add(ByVal str As String)
        FileSaveData &= str & vbCrLf
    End Sub
    ''' <summary>
    ''' Shows the save dialog, writes FileSaveData to the chosen path, and remembers that folder.
    ''' </summary>
    Private Function FileResult_DataSave(ByVal InitFileName As String) As Integer
        Dim fn As Integer
        Dim FullFileName As String
        Dim PartFileName As String
        Dim splitdt() As String
        Dim i As Integer

        With DlgFileSave
            .AddExtension = True
            .Filter = My.Resources.CSV_FILE_FILTER
            .FilterIndex = 1
            .InitialDirectory = DATA_SAVE_FOLDER
            .FileName = InitFileName
            .Title = My.Resources.CSV_FILE_SAVE_TITLE
            Select Case .ShowDialog()               ' File path decision
                Case System.Windows.Forms.DialogResult.OK
                    FullFileName = DlgFileSave.FileName
                    splitdt = FullFileName.Split("\"c)
                    ' The last path segment is the bare file name.
                    PartFileName = splitdt(splitdt.GetUpperBound(0))
                    CalResult_Insert(My.Resources.TITLE_FILE_NAME & "," & PartFileName)
                    Try
                        ' Write to CSV file  - open 
                        fn = FreeFile()
                        FileOpen(fn, FullFileName, OpenMode.Output)
                        PrintLine(fn, FileSaveData)
                        FileClose(fn)

                        DataSaveFolder = ""
                        ' The folder is rebuilt from every segment except the last, keeping the
                        ' trailing backslash: "C:\Data\AwCal.csv" gives "C:\Data\". It is saved
                        ' only after a successful write.
                        For i = 0 To splitdt.GetUpperBound(0) - 1
                            DataSaveFolder &= splitdt(i) & "\"
                        Next
                        Call Reg_Save_DataSaveFolder()
                        FileResult_DataSave = 0         ' Saving finished
                    Catch ex As Exception
                        FileResult_DataSave = 1         ' Failed to save
                    End Try

                Case System.Windows.Forms.DialogResult.Cancel
                    FileResult_DataSave = 2             ' Canceled the save
            End Select
        End With
    End Function
#End Region

#Region "Calibration option"

    Private Sub OptCalMode_Quick_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCalMode_Quick.CheckedChanged
        ' Quick mode sets myCalAwMode to 0 and disables the stability condition group.
        If OptCalMode_Quick.Checked Then
            myCalAwMode = 0
            GrpStabilityModeCondition.Enabled = False
        End If
    End Sub

    Private Sub OptCalMode_Stability_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCalMode_Stability.CheckedChanged
        If OptCalMode_Stability.Checked Then
            myCalAwMode = 1
            GrpStabilityModeCondition.Enabled = True
        End If
    End Sub

    Private Sub OptSampleTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptSampleTime.CheckedChanged
        ' These two handlers run on both checking and unchecking, and each writes its own value
        ' either way.
        SetData.StabilityModeCondition = 0
    End Sub

    Private Sub OptStabilityTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptStabilityTime.CheckedChanged
        SetData.StabilityModeCondition = 1
    End Sub

#End Region

End Class
