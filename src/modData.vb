''' <summary>
''' Holds the program's shared state as public module fields, including settings objects, paths,
''' device and log information and the measurement arrays, along with a few helpers over that state.
''' GetAppPath derives the executable's folder into AppPath. Get_MeasureData and Get_EditMeasureData
''' turn the MeasureData and EditMeasureData arrays into single-table DataSets, so those arrays must
''' be filled before either is called. IsAscNum checks text against a small set of characters.
''' </summary>
Module modData

    ''' <summary>
    ''' Both settings objects are created on the module's first use and remain the shared instances
    ''' unless reassigned.
    ''' </summary>
    Public SetData As New ClsSetData
    Public MakerSetData As New ClsMakerSetData

    Public AppPath As String                                        '実行フォルダー名
    Public OperatorInfo As modUserType.OperatorInfo_t               '作業者情報(記録者/運転液)
    Public SystemPassword As String                                 'システム管理者パスワード
    Public DataSaveFolder As String                                 '測定データ保存フォルダー名
    Public CsvConvert_MeasureDataFileName As String                 'ログ変換測定データファイル名
    Public RetryCount As Short                                      'タイムアウト用リトライカウント
    Public DeviceInfo As modUserType.DeviceInfo_t                   'デバイス機器情報
    Public LogFileInfo As modUserType.LogFileInfo_t                 '測定ログ機器情報
    Public LogDataGetCount As Integer                              '測定ログ取得データ数
    ''' <summary>
    ''' Both measurement arrays start as Nothing; the DataSet builders below read every element from
    ''' 0 to the upper bound.
    ''' </summary>
    Public MeasureData() As modUserType.MeasureData_t               '測定ログデータ
    Public EditMeasureData() As modUserType.MeasureData_t           '測定データ一覧取得測定データ(Grid用)
    Public GraphParentForm As UserDefine.enumFORM
    Public Graph_DataSet As DataSet

    ''' <summary>
    ''' Every part but the file name is rejoined, so "C:\App\x.exe" gives "C:\App\" with a trailing
    ''' backslash.
    ''' </summary>
    Public Sub GetAppPath()
        Dim path() As String
        ' Splitting at each backslash leaves the file name as the last element, which the loop's
        ' upper bound then skips.
        path = System.Reflection.Assembly.GetExecutingAssembly.Location.Split("\")
        ' Clearing the field first keeps a repeated call from appending a second copy of the
        ' folder.
        AppPath = ""
        ' With no backslash in the path, UBound is 0, the loop runs from 0 to -1 and AppPath stays
        ' empty.
        For i As Short = 0 To UBound(path) - 1
            AppPath = AppPath & path(i) & "\"
        Next
    End Sub

    ''' <summary>
    ''' MeasureData must be allocated, since UBound throws when it is Nothing. Rows are numbered
    ''' from 1.
    ''' </summary>
    Public Function Get_MeasureData() As DataSet
        Dim MeasureData_DataSet As DataSet = New DataSet
        Dim MeasureData_Table As DataTable = New DataTable
        ' Column order fixes the Item indices used below: 0 is the row number, 1 the date text, 2
        ' the cell temperature, 3 the water activity, 4 the temperature and 5 the humidity.
        MeasureData_Table.Columns.Add("No", Type.GetType("System.Int32"))
        MeasureData_Table.Columns.Add("MeasureDateTime", Type.GetType("System.String"))
        MeasureData_Table.Columns.Add("CellTemp", Type.GetType("System.Single"))
        MeasureData_Table.Columns.Add("CellAw", Type.GetType("System.Single"))
        MeasureData_Table.Columns.Add("Temp", Type.GetType("System.Single"))
        MeasureData_Table.Columns.Add("Humi", Type.GetType("System.Single"))
        MeasureData_DataSet.Tables.Add(MeasureData_Table)
        Dim newRow As DataRow

        ' A zero-length array has an upper bound of -1, so it yields an empty table rather than an
        ' error.
        For i As Integer = 0 To UBound(MeasureData)
            newRow = MeasureData_DataSet.Tables(0).NewRow()
            newRow.Item(0) = i + 1
            ' The date text uses the resource format of this name, not the LOGDATA_DATETIME_FORMAT
            ' constant in modConst, so changing that constant does not alter this column.
            newRow.Item(1) = MeasureData(i).MeasureDateTime.ToString(My.Resources.LOGDATA_DATETIME_FORMAT)
            ' Values are formatted strings stored into Single columns, so they are rounded to
            ' display precision: a water activity of 0.8527 is stored as 0.853.
            newRow.Item(2) = MeasureData(i).CellTemp.ToString(TEMP_FORMAT)
            newRow.Item(3) = MeasureData(i).CellAw.ToString(AW_FORMAT)
            newRow.Item(4) = MeasureData(i).Temp.ToString(TEMP_FORMAT)
            newRow.Item(5) = MeasureData(i).Humi.ToString(HUMI_FORMAT)

            MeasureData_DataSet.Tables(0).Rows.Add(newRow)
        Next
        Get_MeasureData = MeasureData_DataSet
    End Function

    ''' <summary>
    ''' Same table layout as Get_MeasureData, filled from EditMeasureData; the same allocation rule
    ''' and rounding apply.
    ''' </summary>
    Public Function Get_EditMeasureData() As DataSet
        Dim MeasureData_DataSet As DataSet = New DataSet
        Dim EditMeasureData_Table As DataTable = New DataTable
        EditMeasureData_Table.Columns.Add("No", Type.GetType("System.Int32"))
        EditMeasureData_Table.Columns.Add("MeasureDateTime", Type.GetType("System.String"))
        EditMeasureData_Table.Columns.Add("CellTemp", Type.GetType("System.Single"))
        EditMeasureData_Table.Columns.Add("CellAw", Type.GetType("System.Single"))
        EditMeasureData_Table.Columns.Add("Temp", Type.GetType("System.Single"))
        EditMeasureData_Table.Columns.Add("Humi", Type.GetType("System.Single"))
        MeasureData_DataSet.Tables.Add(EditMeasureData_Table)
        Dim newRow As DataRow

        For i As Integer = 0 To UBound(EditMeasureData)
            newRow = MeasureData_DataSet.Tables(0).NewRow()
            newRow.Item(0) = i + 1
            newRow.Item(1) = EditMeasureData(i).MeasureDateTime.ToString(My.Resources.LOGDATA_DATETIME_FORMAT)
            newRow.Item(2) = EditMeasureData(i).CellTemp.ToString(TEMP_FORMAT)
            newRow.Item(3) = EditMeasureData(i).CellAw.ToString(AW_FORMAT)
            newRow.Item(4) = EditMeasureData(i).Temp.ToString(TEMP_FORMAT)
            newRow.Item(5) = EditMeasureData(i).Humi.ToString(HUMI_FORMAT)
            MeasureData_DataSet.Tables(0).Rows.Add(newRow)
        Next
        Get_EditMeasureData = MeasureData_DataSet
    End Function

    ''' <summary>
    ''' Accepts only ASCII letters, digits, underscore and space; an empty string returns True.
    ''' </summary>
    Public Function IsAscNum(str As String) As Boolean
        Dim i As Integer
        Dim ch As String

        IsAscNum = True
        If str.Length > 0 Then
            For i = 0 To str.Length - 1
                ' Each character is taken as a one-character string and compared with the ends of
                ' each range.
                ch = str.Substring(i, 1)
                ' For example, "Lot_01 A" passes every test, while "Lot-01" fails at the hyphen.
                If ((ch >= "A" And ch <= "Z") Or (ch >= "a" And ch <= "z") Or (ch >= "0" And ch <= "9") Or ch = "_" Or ch = " ") = False Then
                    IsAscNum = False
                    ' The first rejected character ends the scan, since the result is already
                    ' False.
                    Exit For
                End If
            Next
        End If
    End Function

End Module
