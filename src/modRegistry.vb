' Keeps the application's settings in the Visual Basic per-user registry area through GetSetting
' and SaveSetting, under APP_NAME in a SYSTEM section and a MakerSetup section. Load_Registry is
' the entry point: it compares the stored Version with REGISTRY_VERSION, runs Init_Registry when
' they differ, then fills the shared SystemPassword, OperatorInfo, DataSaveFolder, SetData and
' MakerSetData values from the store. Each setting group has a Load routine that reads keys with a
' fallback default and a Save routine that writes the same keys back. An Init routine is Load
' followed by Save, so it keeps values already stored and only fills missing keys with defaults.
Option Strict On
Option Explicit On


Module modRegistry
    ''' <summary>
    ''' The version check and any rebuild run before the loads, so after a rebuild the values read
    ''' below are the ones Init_Registry has just written back.
    ''' </summary>
    Public Sub Load_Registry()
        Dim RegVersion As String

        '最初の版か、レジストリ初期化版でなければ、初期化する
        RegVersion = GetSetting(APP_NAME, "SYSTEM", "Version", "") 'Registry Version
        ' Any stored version other than REGISTRY_VERSION triggers a rebuild. An empty string means nothing
        ' has been stored yet, and any other value is treated as an older layout.
        If RegVersion <> REGISTRY_VERSION Then
            ' Only the message pair differs between the first-run branch and the upgrade branch.
            ' Both call the same Init_Registry, so an upgrade keeps the stored values of keys
            ' whose names are unchanged.
            If RegVersion = "" Then
                DispMessage_Registry_NewMake()
                Init_Registry()
                DispMessage_Registry_NewMake_Finish()

            Else
                DispMessage_Registry_Update()
                Init_Registry()
                DispMessage_Registry_Update_Finish()
            End If

        End If

        ' The password is read with an empty default. This module has no Init or Save routine for
        ' it, so nothing here creates the Pwd key.
        Reg_Load_SystemPassword()

        Reg_Load_OperatorInfo()

        Reg_Load_DataSaveFolder()

        Reg_Load_Setup()

        Reg_Load_StdAw()

        Reg_Load_SampleTime()

        Reg_Load_MakerSetup()

        Reg_Load_Language()

    End Sub

    ''' <summary>
    ''' Version is written before the groups are rewritten. If a later step throws, the next
    ''' Load_Registry sees a matching version and does not run the rebuild again.
    ''' </summary>
    Public Sub Init_Registry()

        SaveSetting(APP_NAME, "SYSTEM", "Version", REGISTRY_VERSION)

        Reg_Init_OperatorInfo()

        Reg_Init_SaveFolder()

        Reg_Init_Setup()

        Reg_Init_StdAw()

        Reg_Init_SampleTime()

        ' SerialNo is written here even though Load_Registry has no matching load step in its
        ' sequence.
        Reg_Init_SerialNo()

        Reg_Init_MakerSetup()

        Reg_Init_Language()

    End Sub


    ''' <summary>
    ''' The result goes straight into the shared SystemPassword; an absent key yields an empty
    ''' string.
    ''' </summary>
    Public Sub Reg_Load_SystemPassword()

        SystemPassword = GetSetting(APP_NAME, "SYSTEM", "Pwd", "")

    End Sub


    Public Sub Reg_Init_OperatorInfo()

        ' Loading first normalises the list by dropping rejected names and stopping at a gap. The
        ' save then rewrites the keys as a compact 1..N run.
        Reg_Load_OperatorInfo()
        Reg_Save_OperatorInfo()

    End Sub

    ''' <summary>
    ''' Rebuilds OperatorInfo.OperatorNames as a new Collection on every call, so names added to the
    ''' old collection but not yet saved are discarded.
    ''' </summary>
    Public Sub Reg_Load_OperatorInfo()
        Dim i As Short
        Dim keyName As String
        Dim operatorName As String

        With OperatorInfo

            ' A missing count gives zero loop passes. Text that is not a whole number in Short
            ' range makes CShort throw.
            .OperatorRegCount = CShort(GetSetting(APP_NAME, "SYSTEM", "OperatorRegCount", "0"))
            .OperatorNames = New Collection
            For i = 1 To .OperatorRegCount
                keyName = "Operator" & i.ToString
                operatorName = GetSetting(APP_NAME, "SYSTEM", keyName, "")
                ' An empty or absent OperatorN ends the list, so names stored after a gap are not
                ' loaded even when the count covers them.
                If operatorName = "" Then Exit For
                ' Names for which IsAscNum returns False are skipped without leaving a hole, so
                ' the collection can end up shorter than OperatorRegCount.
                If IsAscNum(operatorName) Then .OperatorNames.Add(operatorName)
            Next i
            .LastOperator = GetSetting(APP_NAME, "SYSTEM", "LastOperator", "")
            ' A LastOperator that fails IsAscNum is cleared. It is not checked against the names
            ' in OperatorNames.
            If Not IsAscNum(.LastOperator) Then .LastOperator = ""

        End With

    End Sub

    ''' <summary>
    ''' Writes OperatorN keys for the current collection, then the count and LastOperator, all in
    ''' the SYSTEM section.
    ''' </summary>
    Public Sub Reg_Save_OperatorInfo()
        Dim i As Short
        Dim keyName As String

        With OperatorInfo
            ' The count is derived from the collection, so the saved count matches the keys
            ' written below. Example: a stored count of 3 with Operator2 rejected on load gives
            ' two names, saved as Operator1 and Operator2 with count 2. The old Operator3 key
            ' stays in the store, but it lies beyond the count and is never read.
            .OperatorRegCount = CShort(.OperatorNames.Count)
            For i = 1 To CShort(.OperatorNames.Count)
                keyName = "Operator" & i.ToString
                ' Collection indexes start at 1, which matches the 1-based key numbering.
                SaveSetting(APP_NAME, "SYSTEM", keyName, CStr(.OperatorNames.Item(i)))
            Next i
            SaveSetting(APP_NAME, "SYSTEM", "OperatorRegCount", .OperatorRegCount.ToString)
            SaveSetting(APP_NAME, "SYSTEM", "LastOperator", .LastOperator.ToString)
        End With

    End Sub

    Public Sub Reg_Init_SaveFolder()
        Reg_Load_DataSaveFolder()
        Reg_Save_DataSaveFolder()
    End Sub

    Public Sub Reg_Load_DataSaveFolder()
        ' DATA_SAVE_FOLDER is used only when the key is absent; a stored empty string comes back
        ' as an empty string.
        DataSaveFolder = GetSetting(APP_NAME, "SYSTEM", "DataSaveFolder", DATA_SAVE_FOLDER)
    End Sub

    Public Sub Reg_Save_DataSaveFolder()
        SaveSetting(APP_NAME, "SYSTEM", "DataSaveFolder", DataSaveFolder)
    End Sub

    Public Sub Reg_Init_Setup()
        Reg_Load_Setup()
        Reg_Save_Setup()
    End Sub

    Public Sub Reg_Load_Setup()
        ' Values are parsed with CInt or CSng using the current culture's number format, the same
        ' format ToString uses in Reg_Save_Setup. They round-trip while that format stays the
        ' same. Stored text that does not parse makes the conversion throw.
        SetData.MeasureMode = CInt(GetSetting(APP_NAME, "SYSTEM", "MeasureMode", "1"))
        SetData.JudgeTime = CInt(GetSetting(APP_NAME, "SYSTEM", "JudgeTime", "4"))
        SetData.JudgeRange = CSng(GetSetting(APP_NAME, "SYSTEM", "JudgeRange", "0.001"))
        SetData.LogInterval = CInt(GetSetting(APP_NAME, "SYSTEM", "LogInterval", "60"))
        SetData.ResponseTimeCal_MeasureTime = CInt(GetSetting(APP_NAME, "SYSTEM", "ResponseTimeCal_MeasureTime", "5"))
        SetData.ResponseTimeCal_LogInterval = CInt(GetSetting(APP_NAME, "SYSTEM", "ResponseTimeCal_LogInterval", "0"))
    End Sub

    Public Sub Reg_Save_Setup()
        ' Key names here must match Reg_Load_Setup exactly, or a saved value is never read back
        ' and the load default is used instead.
        SaveSetting(APP_NAME, "SYSTEM", "MeasureMode", SetData.MeasureMode.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "JudgeTime", SetData.JudgeTime.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "JudgeRange", SetData.JudgeRange.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "LogInterval", SetData.LogInterval.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "ResponseTimeCal_MeasureTime", SetData.ResponseTimeCal_MeasureTime.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "ResponseTimeCal_LogInterval", SetData.ResponseTimeCal_LogInterval.ToString)

    End Sub

    Public Sub Reg_Init_AwLineType()

        Reg_Load_Aw_LineType()
        Reg_Save_Aw_LineType()

    End Sub

    ''' <summary>
    ''' Default 0 when the key is absent; Reg_Save_Aw_LineType writes the same key back.
    ''' </summary>
    Public Sub Reg_Load_Aw_LineType()
        Dim keyName As String

        keyName = "Aw_LineType"
        SetData.Aw_LineType = CInt(GetSetting(APP_NAME, "SYSTEM", keyName, "0"))

    End Sub

    Public Sub Reg_Save_Aw_LineType()
        Dim keyName As String

        keyName = "Aw_LineType"
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.Aw_LineType.ToString)

    End Sub

    Public Sub Reg_Init_StdAw()

        Reg_Load_StdAw()
        Reg_Save_StdAw()

    End Sub

    Public Sub Reg_Load_StdAw()
        Dim keyName As String
        Dim i As Short

        ' Only elements 1 to 3 are read; any other elements of SetData.StdAw are left as they are.
        For i = 1 To 3
            keyName = "StdAw" & i.ToString
            ' The fallback is the value already in SetData.StdAw(i), so a missing key leaves the
            ' in-memory value unchanged instead of resetting it. Reg_Init_StdAw therefore writes
            ' whatever those elements held before the call.
            SetData.StdAw(i) = CSng(GetSetting(APP_NAME, "SYSTEM", keyName, SetData.StdAw(i).ToString))
        Next i

    End Sub

    Public Sub Reg_Save_StdAw()
        Dim keyName As String
        Dim i As Short

        ' Writes the same three elements and key names that Reg_Load_StdAw reads.
        For i = 1 To 3
            keyName = "StdAw" & i.ToString
            SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.StdAw(i).ToString)
        Next i

    End Sub

    Public Sub Reg_Init_CalMode()

        Reg_Load_CalMode()
        Reg_Save_CalMode()

    End Sub

    ''' <summary>
    ''' Two SYSTEM keys are read together. CalMode defaults to 1 and StabilityModeCondition defaults
    ''' to 0.
    ''' </summary>
    Public Sub Reg_Load_CalMode()
        Dim keyName As String

        keyName = "CalMode"
        SetData.CalMode = CInt(GetSetting(APP_NAME, "SYSTEM", keyName, "1"))
        keyName = "StabilityModeCondition"
        SetData.StabilityModeCondition = CInt(GetSetting(APP_NAME, "SYSTEM", keyName, "0"))

    End Sub

    Public Sub Reg_Save_CalMode()
        Dim keyName As String

        keyName = "CalMode"
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.CalMode.ToString)
        keyName = "StabilityModeCondition"
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.StabilityModeCondition.ToString)

    End Sub

    Public Sub Reg_Init_SampleTime()

        Reg_Load_SampleTime()
        Reg_Save_SampleTime()

    End Sub

    Public Sub Reg_Load_SampleTime()
        Dim keyName As String

        keyName = "SampleTime"
        ' Defaults to 30 when the key is absent; non-numeric stored text makes CInt throw.
        SetData.SampleTime = CInt(GetSetting(APP_NAME, "SYSTEM", keyName, "30"))

    End Sub

    Public Sub Reg_Save_SampleTime()
        Dim keyName As String

        keyName = "SampleTime"
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.SampleTime.ToString)

    End Sub

    Public Sub Reg_Init_SerialNo()

        Reg_Load_SerialNo()
        Reg_Save_SerialNo()

    End Sub

    Public Sub Reg_Load_SerialNo()
        Dim keyName As String

        keyName = "SerialNo"
        ' CLng has to parse whatever Reg_Save_SerialNo wrote with SERIAL_NO_FORMAT, or the next
        ' load throws.
        SetData.SerialNo = CLng(GetSetting(APP_NAME, "SYSTEM", keyName, "0"))

    End Sub

    Public Sub Reg_Save_SerialNo()
        Dim keyName As String

        keyName = "SerialNo"
        ' The format applies only when saving; the load ignores it and reads back the numeric
        ' value.
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.SerialNo.ToString(SERIAL_NO_FORMAT))

    End Sub

    Public Sub Reg_Init_MakerSetup()
        Reg_Load_MakerSetup()
        Reg_Save_MakerSetup()
    End Sub

    ''' <summary>
    ''' Reads the MakerSetup section, kept apart from SYSTEM, in five groups. Reg_Save_MakerSetup
    ''' writes the same groups, and each Load/Save pair must use identical key names.
    ''' </summary>
    Public Sub Reg_Load_MakerSetup()
        Reg_Load_MakerSetup_CalCoefsAlarm()
        Reg_Load_MakerSetup_CellTempMonitor()
        Reg_Load_MakerSetup_AwDispDigit()
        Reg_Load_MakerSetup_AwAdjust_QuickMode()
        Reg_Load_MakerSetup_AwAdjust_StabilityMode()
    End Sub

    Public Sub Reg_Load_MakerSetup_CalCoefsAlarm()
        Dim section As String

        section = "MakerSetup"
        ' The default minimum is below the default maximum. Nothing here checks that stored values
        ' keep that order.
        MakerSetData.CalCoefsAlarm_Min = CSng(GetSetting(APP_NAME, section, "CalCoefsAlarm_Min", "0.500"))
        MakerSetData.CalCoefsAlarm_Max = CSng(GetSetting(APP_NAME, section, "CalCoefsAlarm_Max", "2.000"))
    End Sub

    Public Sub Reg_Load_MakerSetup_CellTempMonitor()
        Dim section As String

        section = "MakerSetup"
        MakerSetData.CellTempMonitorRange = CSng(GetSetting(APP_NAME, section, "CellTempMonitorRange", "1.0"))
    End Sub

    Public Sub Reg_Load_MakerSetup_AwDispDigit()
        Dim section As String

        section = "MakerSetup"
        ' Defaults to 1 when the key is absent.
        MakerSetData.AwDispDigit = CInt(GetSetting(APP_NAME, section, "AwDispDigit", "1"))
    End Sub

    Public Sub Reg_Load_MakerSetup_AwAdjust_QuickMode()
        Dim section As String

        section = "MakerSetup"
        MakerSetData.AwAdjust_QuickMode_LineType = CInt(GetSetting(APP_NAME, section, "QuickMode_LineType", "0"))
        ' Six Aw and six Adjust entries are stored under fixed indexed keys 0 to 5. By default
        ' only Aw_1 is 1.0, and every other entry is 0.0.
        MakerSetData.AwAdjust_QuickMode_Aw(0) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_0", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Aw(1) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_1", "1.0"))
        MakerSetData.AwAdjust_QuickMode_Aw(2) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_2", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Aw(3) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_3", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Aw(4) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_4", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Aw(5) = CSng(GetSetting(APP_NAME, section, "QuickMode_Aw_5", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(0) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_0", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(1) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_1", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(2) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_2", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(3) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_3", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(4) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_4", "0.0"))
        MakerSetData.AwAdjust_QuickMode_Adjust(5) = CSng(GetSetting(APP_NAME, section, "QuickMode_Adjust_5", "0.0"))
    End Sub

    Public Sub Reg_Load_MakerSetup_AwAdjust_StabilityMode()
        Dim section As String

        section = "MakerSetup"
        MakerSetData.AwAdjust_StabilityMode_LineType = CInt(GetSetting(APP_NAME, section, "StabilityMode_LineType", "0"))
        ' Same layout and defaults as the quick-mode group, under the StabilityMode_ key prefix.
        MakerSetData.AwAdjust_StabilityMode_Aw(0) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_0", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Aw(1) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_1", "1.0"))
        MakerSetData.AwAdjust_StabilityMode_Aw(2) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_2", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Aw(3) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_3", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Aw(4) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_4", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Aw(5) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Aw_5", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(0) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_0", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(1) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_1", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(2) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_2", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(3) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_3", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(4) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_4", "0.0"))
        MakerSetData.AwAdjust_StabilityMode_Adjust(5) = CSng(GetSetting(APP_NAME, section, "StabilityMode_Adjust_5", "0.0"))
    End Sub

    Public Sub Reg_Save_MakerSetup()
        ' Groups are written in the same order Reg_Load_MakerSetup reads them, all to the
        ' MakerSetup section.
        Reg_Save_MakerSetup_CalCoefsAlarm()
        Reg_Save_MakerSetup_CellTempMonitor()
        Reg_Save_MakerSetup_AwDispDigit()
        Reg_Save_MakerSetup_AwAdjust_QuickMode()
        Reg_Save_MakerSetup_AwAdjust_StabilityMode()
    End Sub

    Public Sub Reg_Save_MakerSetup_CalCoefsAlarm()
        Dim section As String

        section = "MakerSetup"
        SaveSetting(APP_NAME, section, "CalCoefsAlarm_Min", MakerSetData.CalCoefsAlarm_Min.ToString)
        SaveSetting(APP_NAME, section, "CalCoefsAlarm_Max", MakerSetData.CalCoefsAlarm_Max.ToString)
    End Sub

    Public Sub Reg_Save_MakerSetup_CellTempMonitor()
        Dim section As String

        section = "MakerSetup"
        SaveSetting(APP_NAME, section, "CellTempMonitorRange", MakerSetData.CellTempMonitorRange.ToString)
    End Sub

    Public Sub Reg_Save_MakerSetup_AwDispDigit()
        Dim section As String

        section = "MakerSetup"
        SaveSetting(APP_NAME, section, "AwDispDigit", MakerSetData.AwDispDigit.ToString)
    End Sub

    Public Sub Reg_Save_MakerSetup_AwAdjust_QuickMode()
        Dim section As String

        section = "MakerSetup"
        SaveSetting(APP_NAME, section, "QuickMode_LineType", MakerSetData.AwAdjust_QuickMode_LineType.ToString)
        ' Each array entry gets its own key, matching the indexed names read in
        ' Reg_Load_MakerSetup_AwAdjust_QuickMode.
        SaveSetting(APP_NAME, section, "QuickMode_Aw_0", MakerSetData.AwAdjust_QuickMode_Aw(0).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Aw_1", MakerSetData.AwAdjust_QuickMode_Aw(1).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Aw_2", MakerSetData.AwAdjust_QuickMode_Aw(2).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Aw_3", MakerSetData.AwAdjust_QuickMode_Aw(3).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Aw_4", MakerSetData.AwAdjust_QuickMode_Aw(4).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Aw_5", MakerSetData.AwAdjust_QuickMode_Aw(5).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_0", MakerSetData.AwAdjust_QuickMode_Adjust(0).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_1", MakerSetData.AwAdjust_QuickMode_Adjust(1).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_2", MakerSetData.AwAdjust_QuickMode_Adjust(2).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_3", MakerSetData.AwAdjust_QuickMode_Adjust(3).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_4", MakerSetData.AwAdjust_QuickMode_Adjust(4).ToString)
        SaveSetting(APP_NAME, section, "QuickMode_Adjust_5", MakerSetData.AwAdjust_QuickMode_Adjust(5).ToString)
    End Sub

    Public Sub Reg_Save_MakerSetup_AwAdjust_StabilityMode()
        Dim section As String

        section = "MakerSetup"
        SaveSetting(APP_NAME, section, "StabilityMode_LineType", MakerSetData.AwAdjust_StabilityMode_LineType.ToString)
        ' Mirrors the quick-mode save key for key, using the StabilityMode_ names that the
        ' matching load reads.
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_0", MakerSetData.AwAdjust_StabilityMode_Aw(0).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_1", MakerSetData.AwAdjust_StabilityMode_Aw(1).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_2", MakerSetData.AwAdjust_StabilityMode_Aw(2).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_3", MakerSetData.AwAdjust_StabilityMode_Aw(3).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_4", MakerSetData.AwAdjust_StabilityMode_Aw(4).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Aw_5", MakerSetData.AwAdjust_StabilityMode_Aw(5).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_0", MakerSetData.AwAdjust_StabilityMode_Adjust(0).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_1", MakerSetData.AwAdjust_StabilityMode_Adjust(1).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_2", MakerSetData.AwAdjust_StabilityMode_Adjust(2).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_3", MakerSetData.AwAdjust_StabilityMode_Adjust(3).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_4", MakerSetData.AwAdjust_StabilityMode_Adjust(4).ToString)
        SaveSetting(APP_NAME, section, "StabilityMode_Adjust_5", MakerSetData.AwAdjust_StabilityMode_Adjust(5).ToString)
    End Sub

    Public Sub Reg_Init_Language()
        Reg_Load_Language()
        Reg_Save_Language()
    End Sub

    Public Sub Reg_Load_Language()
        Dim keyName As String

        keyName = "Language"
        ' The default is the culture name en-US. Stored text is returned unchanged, with no check
        ' that it names a valid culture.
        SetData.Language = GetSetting(APP_NAME, "SYSTEM", keyName, "en-US")

    End Sub

    Public Sub Reg_Save_Language()
        Dim keyName As String

        keyName = "Language"
        ' Writes SetData.Language as plain text, so Reg_Load_Language returns exactly this string.
        SaveSetting(APP_NAME, "SYSTEM", keyName, SetData.Language)

    End Sub

End Module
