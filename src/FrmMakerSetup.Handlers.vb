' Maker-level setup form for calibration-coefficient alarm limits, the cell temperature monitor
' range and the quick-mode and stability-mode Aw adjustment lines. Load copies MakerSetData into
' the controls. Each Set button writes the controls back into MakerSetData, saves them to the
' registry, then calls the matching MakerSetup_Set_* routine between Button_Disable and
' Button_Enable. For quick mode, the entered (Aw, adjust) points become per-segment slope and
' intercept coefficients in QuickModeCoefs. Coefficient sets can also be loaded from or saved to a
' file, read back through MakerSetup_Get_AwAdjust and shown by Disp_MakerCellData, with
' myCellDataLoadFlag recording whether one was shown.
Partial Public Class FrmMakerSetup
	Inherits System.Windows.Forms.Form


	Private Sub FrmMakerSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Six points and five segments per line type, as the handlers index them.
		ReDim QuickMode(5), QuickModeCoefs(4), StabilityMode(5), StabilityModeCoefs(4)

		UdCalCoefsAlarm_Min.Value = MakerSetData.CalCoefsAlarm_Min
		UdCalCoefsAlarm_Max.Value = MakerSetData.CalCoefsAlarm_Max

		UdCellTempMonitor.Value = MakerSetData.CellTempMonitorRange

		' Set before the combo indexes are assigned so the SelectedIndexChanged handlers, which do
		' nothing while this flag is False, enable the right boxes when the loaded line type
		' changes the selection.
		myFormLoadFlag = True

		CboAwAdjust_QuickMode_LineType.SelectedIndex = MakerSetData.AwAdjust_QuickMode_LineType
		For i As Integer = 0 To 5
			' The text boxes are indexed 1 to 6 while the stored arrays are 0 to 5, hence the i +
			' 1 offset. Values show with three decimals.
			TxtAwAdjust_QuickMode_Aw(i + 1).Text = MakerSetData.AwAdjust_QuickMode_Aw(i).ToString("0.000")
			TxtAwAdjust_QuickMode_Adj(i + 1).Text = MakerSetData.AwAdjust_QuickMode_Adjust(i).ToString("0.000")
		Next

		CboAwAdjust_StabilityMode_LineType.SelectedIndex = MakerSetData.AwAdjust_StabilityMode_LineType
		For i As Integer = 0 To 5
			TxtAwAdjust_StabilityMode_Aw(i + 1).Text = MakerSetData.AwAdjust_StabilityMode_Aw(i).ToString("0.000")
			TxtAwAdjust_StabilityMode_Adj(i + 1).Text = MakerSetData.AwAdjust_StabilityMode_Adjust(i).ToString("0.000")
		Next
	End Sub

	Private Sub FrmMakerSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Enter moves focus like Tab, and Shift+Enter like Shift+Tab. Handled stops the key going
		' further.
		If e.KeyCode = Keys.Enter Then
			ProcessTabKey(Not e.Shift)
			e.Handled = True
		End If
	End Sub

	Private Sub BtnCalCoefsAlarmSet_Click(sender As Object, e As EventArgs) Handles BtnCalCoefsAlarmSet.Click
		MakerSetData.CalCoefsAlarm_Min = UdCalCoefsAlarm_Min.Value
		MakerSetData.CalCoefsAlarm_Max = UdCalCoefsAlarm_Max.Value

		' The registry copy is written before the routine that applies the limits is called.
		Call Reg_Save_MakerSetup_CalCoefsAlarm()

		Call Button_Disable()
		Call MakerSetup_Set_CalCoefsAlarm()
		Call Button_Enable()
	End Sub

	Private Sub BtnCellTempMonitorSet_Click(sender As Object, e As EventArgs) Handles BtnCellTempMonitorSet.Click
		MakerSetData.CellTempMonitorRange = UdCellTempMonitor.Value
		Call Reg_Save_MakerSetup_CellTempMonitor()

		Call Button_Disable()
		Call MakerSetup_Set_CellTempMonitorRange()
		Call Button_Enable()
	End Sub

	Private Sub BtnFileLoad_Click(sender As Object, e As EventArgs) Handles BtnFileLoad.Click
		Dim ret As Integer
		Call Button_Disable()
		With DlgFileLoad
			.InitialDirectory = DATA_SAVE_FOLDER
			.DefaultExt = MAKER_CELL_DATA_FILE_EXT
			.FileName = "*" & MAKER_CELL_DATA_FILE_EXT
			.Filter = My.Resources.MAKER_CELL_DATA_FILE_FILTER
			.AddExtension = True
			.CheckFileExists = True
			Select Case .ShowDialog
				Case DialogResult.OK
					' The result labels are indexed 1 to 5, one per segment. They are cleared
					' first so a failed load leaves no stale values on screen.
					For i As Integer = 1 To 5
						LblQuickAw(i).Text = ""
						LblQuickCoefs_a(i).Text = ""
						LblQuickCoefs_b(i).Text = ""

						LblStabilityAw(i).Text = ""
						LblStabilityCoefs_a(i).Text = ""
						LblStabilityCoefs_b(i).Text = ""
					Next
					ret = MakerCellData_FileLoad(DlgFileLoad.FileName, CellQuickLineType, QuickModeCoefs, CellStabilityLineType, StabilityModeCoefs)
					' -1 marks a failed load. Any other return shows the loaded coefficients and
					' sets the flag.
					If ret <> -1 Then
						Call Disp_MakerCellData()
						myCellDataLoadFlag = True
					End If
				Case DialogResult.Cancel
			End Select
		End With
		Call Button_Enable()
	End Sub

	Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles BtnFileSave.Click
		Dim defFileName As String
		Dim ret As DialogResult
		Call Button_Disable()

		defFileName = "*" & MAKER_CELL_DATA_FILE_EXT
		With DlgFileSave
			.AddExtension = True
			.Filter = "awmakerﾌｧｲﾙ(*.awmaker)|*.awmaker|全てのﾌｧｲﾙ(*.*)|*.*"
			.FilterIndex = 0
			.InitialDirectory = DATA_SAVE_FOLDER
			.FileName = defFileName
			.Title = "保存先ファイルを指定して下さい"

			ret = .ShowDialog
			Select Case ret
				Case DialogResult.OK
					' The chosen folder is remembered in the registry before the file is written,
					' so it is kept even if the write fails.
					DataSaveFolder = System.IO.Path.GetDirectoryName(DlgFileSave.FileName)
					Call Reg_Save_DataSaveFolder()
					Select Case MakerCellData_FileSave(DlgFileSave.FileName, CellQuickLineType, QuickModeCoefs, _
					 CellStabilityLineType, StabilityModeCoefs)
						' 0 reports success and 1 reports an error. Other return values show no
						' message.
						Case 0
							Call DispMessage_Finish_CellData_SaveFile()
						Case 1
							Call DispMessage_Error_FileSave()
					End Select

				Case DialogResult.Cancel
					Call DispMessage_Cancel_FileSave()
			End Select
		End With
		Call Button_Enable()
	End Sub

	Private Sub BtnCellLoad_Click(sender As Object, e As EventArgs) Handles BtnCellLoad.Click
		Call Button_Disable()

		For i As Integer = 1 To 5
			LblQuickAw(i).Text = ""
			LblQuickCoefs_a(i).Text = ""
			LblQuickCoefs_b(i).Text = ""

			LblStabilityAw(i).Text = ""
			LblStabilityCoefs_a(i).Text = ""
			LblStabilityCoefs_b(i).Text = ""
		Next
		' Cleared before the read so that a failed read, signalled by a zero return, leaves the
		' flag False.
		myCellDataLoadFlag = False

		If MakerSetup_Get_AwAdjust(CellQuickLineType, QuickModeCoefs, CellStabilityLineType, StabilityModeCoefs) <> 0 Then
			Call Disp_MakerCellData()
			myCellDataLoadFlag = True
		End If
		Call Button_Enable()
	End Sub

	Private Sub BtnCellSave_Click(sender As Object, e As EventArgs) Handles BtnCellSave.Click
		Call Button_Disable()
		' Sends whatever the coefficient arrays currently hold, whether they came from a file, the
		' cell read or the last quick-mode Set.
		Call MakerSetup_Set_AwAdjust(CellQuickLineType, QuickModeCoefs, CellStabilityLineType, StabilityModeCoefs)

		Call Button_Enable()
	End Sub


	Private Sub CboAwAdjust_QuickMode_LineType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboAwAdjust_QuickMode_LineType.SelectedIndexChanged
		Dim idx As Integer
		Dim lasti As Integer
		If myFormLoadFlag Then
			' Combo index n uses n + 2 points (n + 1 segments). For example, index 0 enables
			' points 1 and 2, and index 4 enables all six. The remaining points are greyed out,
			' read-only and skipped by Tab.
			lasti = CboAwAdjust_QuickMode_LineType.SelectedIndex + 2
			For idx = 1 To lasti
				LblAwAdjust_QuickMode_Point(idx).Enabled = True
				TxtAwAdjust_QuickMode_Aw(idx).Enabled = True
				TxtAwAdjust_QuickMode_Aw(idx).ReadOnly = False
				TxtAwAdjust_QuickMode_Aw(idx).TabStop = True
				TxtAwAdjust_QuickMode_Adj(idx).Enabled = True
				TxtAwAdjust_QuickMode_Adj(idx).ReadOnly = False
				TxtAwAdjust_QuickMode_Adj(idx).TabStop = True
			Next
			For idx = (lasti + 1) To 6
				LblAwAdjust_QuickMode_Point(idx).Enabled = False
				TxtAwAdjust_QuickMode_Aw(idx).Enabled = False
				TxtAwAdjust_QuickMode_Aw(idx).ReadOnly = True
				TxtAwAdjust_QuickMode_Aw(idx).TabStop = False
				TxtAwAdjust_QuickMode_Adj(idx).Enabled = False
				TxtAwAdjust_QuickMode_Adj(idx).ReadOnly = True
				TxtAwAdjust_QuickMode_Adj(idx).TabStop = False
			Next
		End If
	End Sub


	Private Sub BtnAwAdjust_QuickModeSet_Click(sender As Object, e As EventArgs) Handles BtnAwAdjust_QuickModeSet.Click
		Dim idx As Integer
		Dim lasti As Integer
		Dim bufAw As Single
		Dim diffAw As Single
		Dim diffAdjust As Single
		Call Button_Disable()
		' lasti is the 0-based index of the last active point, one less than the lasti used in the
		' SelectedIndexChanged handler. Non-numeric entries count as 0.
		lasti = CboAwAdjust_QuickMode_LineType.SelectedIndex + 1
		For idx = 0 To lasti
			If IsNumeric(TxtAwAdjust_QuickMode_Aw(idx + 1).Text) = True Then
				QuickMode(idx).Aw = CType(TxtAwAdjust_QuickMode_Aw(idx + 1).Text, Single)
			Else
				QuickMode(idx).Aw = 0
			End If
			If IsNumeric(TxtAwAdjust_QuickMode_Adj(idx + 1).Text) = True Then
				QuickMode(idx).Adjust = CType(TxtAwAdjust_QuickMode_Adj(idx + 1).Text, Single)
			Else
				QuickMode(idx).Adjust = 0
			End If
		Next

		bufAw = QuickMode(0).Aw
		' Aw must rise strictly from point to point. Because of this check, every diffAw below is
		' positive.
		For idx = 1 To lasti
			If bufAw < QuickMode(idx).Aw Then
				bufAw = QuickMode(idx).Aw
			Else
				Call DispMessage_Error_Aw_Setting()
				GoTo FUNC_EXIT
			End If
		Next

		MakerSetData.AwAdjust_QuickMode_LineType = CboAwAdjust_QuickMode_LineType.SelectedIndex
		' All six boxes are stored, including inactive ones, so hidden points survive a line-type
		' change. Only the active points feed the coefficients.
		For idx = 0 To 5
			MakerSetData.AwAdjust_QuickMode_Aw(idx) = If(IsNumeric(TxtAwAdjust_QuickMode_Aw(idx + 1).Text), CSng(TxtAwAdjust_QuickMode_Aw(idx + 1).Text), 0)
			MakerSetData.AwAdjust_QuickMode_Adjust(idx) = If(IsNumeric(TxtAwAdjust_QuickMode_Adj(idx + 1).Text), CSng(TxtAwAdjust_QuickMode_Adj(idx + 1).Text), 0)
		Next
		Call Reg_Save_MakerSetup_AwAdjust_QuickMode()
		' Segment idx runs from point idx to point idx + 1: a is the slope and b the intercept.
		' Its Aw is the upper bound, with the last segment's bound forced to 1. Example with three
		' points (0.2, 0.01), (0.5, 0.02), (0.8, 0.00): segment 0 gets Aw 0.5, a ≈ 0.0333 and b ≈
		' 0.00333. Segment 1 gets Aw 1, a ≈ -0.0667 and b ≈ 0.0533.
		For idx = 0 To lasti - 1
			diffAw = QuickMode(idx + 1).Aw - QuickMode(idx).Aw
			diffAdjust = QuickMode(idx + 1).Adjust - QuickMode(idx).Adjust
			If diffAw <> 0 Then
				If idx = (lasti - 1) Then
					QuickModeCoefs(idx).Aw = 1
				Else
					QuickModeCoefs(idx).Aw = QuickMode(idx + 1).Aw
				End If
				QuickModeCoefs(idx).a = diffAdjust / diffAw
				QuickModeCoefs(idx).b = QuickMode(idx).Adjust - (QuickModeCoefs(idx).a * QuickMode(idx).Aw)
			End If
		Next
		' Unused segments copy the last real segment, so all five entries hold usable values.
		For idx = lasti To 4
			QuickModeCoefs(idx).Aw = QuickModeCoefs(lasti - 1).Aw
			QuickModeCoefs(idx).a = QuickModeCoefs(lasti - 1).a
			QuickModeCoefs(idx).b = QuickModeCoefs(lasti - 1).b
		Next

		Call MakerSetup_Set_QuickMode_AwAdjust(MakerSetData.AwAdjust_QuickMode_LineType, QuickModeCoefs)
FUNC_EXIT:
		Call Button_Enable()
	End Sub


	''' <summary>
	''' Fills in the adjust boxes from the current QuickModeCoefs rather than the typed adjust
	''' values.
	''' </summary>
	Private Sub BtnAdjValueCalc_QuickMode_Click(sender As Object, e As EventArgs) Handles BtnAdjValueCalc_QuickMode.Click
		Dim i As Integer
		Dim j As Integer
		Dim lasti As Integer
		Dim bufAw As Single
		Dim bufAdj As Single
		Call Button_Disable()

		lasti = CboAwAdjust_QuickMode_LineType.SelectedIndex + 1
		For i = 0 To lasti
			If IsNumeric(TxtAwAdjust_QuickMode_Aw(i + 1).Text) = True Then
				QuickMode(i).Aw = CType(TxtAwAdjust_QuickMode_Aw(i + 1).Text, Single)
			Else
				QuickMode(i).Aw = 0
			End If
		Next

		bufAw = QuickMode(0).Aw
		For i = 1 To lasti
			If bufAw < QuickMode(i).Aw Then
				bufAw = QuickMode(i).Aw
			Else
				Call DispMessage_Error_Aw_Setting()
				GoTo FUNC_EXIT
			End If
		Next

		For i = 0 To lasti
			For j = 0 To 4
				' Uses the first segment whose upper Aw bound is at or above the point's Aw. If no
				' bound reaches it, that adjust box is left as it was.
				If QuickMode(i).Aw <= QuickModeCoefs(j).Aw Then
					bufAdj = (QuickModeCoefs(j).a * QuickMode(i).Aw) + QuickModeCoefs(j).b
					TxtAwAdjust_QuickMode_Adj(i + 1).Text = bufAdj.ToString("0.000")
					Exit For
				End If
			Next
		Next

FUNC_EXIT:
		Call Button_Enable()
	End Sub

	Private Sub CboAwAdjust_StabilityMode_LineType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboAwAdjust_StabilityMode_LineType.SelectedIndexChanged
		Dim idx As Integer
		Dim lasti As Integer
		If myFormLoadFlag Then
			' Same enabling rule as the quick-mode combo: index + 2 points are active and the rest
			' are disabled.
			lasti = CboAwAdjust_StabilityMode_LineType.SelectedIndex + 2
			For idx = 1 To lasti
				LblAwAdjust_StabilityMode_Point(idx).Enabled = True
				TxtAwAdjust_StabilityMode_Aw(idx).Enabled = True
				TxtAwAdjust_StabilityMode_Aw(idx).ReadOnly = False
				TxtAwAdjust_StabilityMode_Aw(idx).TabStop = True
				TxtAwAdjust_StabilityMode_Adj(idx).Enabled = True
				TxtAwAdjust_StabilityMode_Adj(idx).ReadOnly = False
				TxtAwAdjust_StabilityMode_Adj(idx).TabStop = True
			Next
			For idx = (lasti + 1) To 6
				LblAwAdjust_StabilityMode_Point(idx).Enabled = False
				TxtAwAdjust_StabilityMode_Aw(idx).Enabled = False
				TxtAwAdjust_StabilityMode_Aw(idx).ReadOnly = True
				TxtAwAdjust_StabilityMode_Aw(idx).TabStop = False
				TxtAwAdjust_StabilityMode_Adj(idx).Enabled = False
				TxtAwAdjust_StabilityMode_Adj(idx).ReadOnly = True
				TxtAwAdjust_StabilityMode_Adj(idx).TabStop = False
			Next
		End If
	End Sub

End Class
