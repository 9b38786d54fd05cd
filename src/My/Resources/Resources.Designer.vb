Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  Resources の検索などを行う、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CALRORIX.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  厳密に型指定されたこのリソース クラスを使用して、すべての検索リソースに対し、
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property AW_DISP_2DIGIT() As String
            Get
                Return ResourceManager.GetString("AW_DISP_2DIGIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AW_DISP_3DIGIT() As String
            Get
                Return ResourceManager.GetString("AW_DISP_3DIGIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AWCELL_FILE_FILTER() As String
            Get
                Return ResourceManager.GetString("AWCELL_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CAL_HUMI_FILE_SAVE_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("CAL_HUMI_FILE_SAVE_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_STATUS_0() As String
            Get
                Return ResourceManager.GetString("CELL_STATUS_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_STATUS_1() As String
            Get
                Return ResourceManager.GetString("CELL_STATUS_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_STATUS_2() As String
            Get
                Return ResourceManager.GetString("CELL_STATUS_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_STATUS_3() As String
            Get
                Return ResourceManager.GetString("CELL_STATUS_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_STATUS_4() As String
            Get
                Return ResourceManager.GetString("CELL_STATUS_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_TYPE_CAPACITIVE() As String
            Get
                Return ResourceManager.GetString("CELL_TYPE_CAPACITIVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CELL_TYPE_ELECTRICAL_REGISTANCE() As String
            Get
                Return ResourceManager.GetString("CELL_TYPE_ELECTRICAL_REGISTANCE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CLOCK_DATETIME_FORMAT() As String
            Get
                Return ResourceManager.GetString("CLOCK_DATETIME_FORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSV_FILE_FILTER() As String
            Get
                Return ResourceManager.GetString("CSV_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSV_FILE_SAVE_TITLE() As String
            Get
                Return ResourceManager.GetString("CSV_FILE_SAVE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSV_MEASURE_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("CSV_MEASURE_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSV_QUICK_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("CSV_QUICK_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSV_STABILITY_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("CSV_STABILITY_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GRAPH_DATETIME_FORMAT() As String
            Get
                Return ResourceManager.GetString("GRAPH_DATETIME_FORMAT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgCal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCal", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgCell() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCell", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgCellLoad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCellLoad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgCellSave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCellSave", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgClock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgClock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgConvert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgConvert", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgDataManage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDataManage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgDelete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDelete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgDownload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDownload", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgExit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgExit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgFileLoad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgFileLoad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgFileManage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgFileManage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgFileSave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgFileSave", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgGraph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgGraph", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgInfo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgInfo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgOperateLog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgOperateLog", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgPrint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgPrint", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgReturn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgReturn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgZalmerix() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgZalmerix", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgStart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgStart", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgStop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgStop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgUSB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgUSB", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgVer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgVer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property imgCALRORIX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCALRORIX", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LABEL_GET_LOGDATA_START() As String
            Get
                Return ResourceManager.GetString("LABEL_GET_LOGDATA_START", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_GET_LOGDATA_STOP() As String
            Get
                Return ResourceManager.GetString("LABEL_GET_LOGDATA_STOP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LINE_TYPE_0() As String
            Get
                Return ResourceManager.GetString("LINE_TYPE_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LINE_TYPE_1() As String
            Get
                Return ResourceManager.GetString("LINE_TYPE_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LINE_TYPE_2() As String
            Get
                Return ResourceManager.GetString("LINE_TYPE_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LINE_TYPE_3() As String
            Get
                Return ResourceManager.GetString("LINE_TYPE_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LINE_TYPE_4() As String
            Get
                Return ResourceManager.GetString("LINE_TYPE_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LOGDATA_DATE_FORMAT() As String
            Get
                Return ResourceManager.GetString("LOGDATA_DATE_FORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LOGDATA_DATETIME_FORMAT() As String
            Get
                Return ResourceManager.GetString("LOGDATA_DATETIME_FORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LOGDATA_TIME_FORMAT() As String
            Get
                Return ResourceManager.GetString("LOGDATA_TIME_FORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LOGFILE_DATETIME_FORMAT() As String
            Get
                Return ResourceManager.GetString("LOGFILE_DATETIME_FORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MAKER_CELL_DATA_FILE_FILTER() As String
            Get
                Return ResourceManager.GetString("MAKER_CELL_DATA_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_CANCEL_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_CANCEL_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_CANCEL_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_CANCEL_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_CHANGE_LANGUAGE() As String
            Get
                Return ResourceManager.GetString("MSG_CHANGE_LANGUAGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_COEFSRESET_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_COEFSRESET_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_CSVFILE_CONVERT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_CSVFILE_CONVERT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_DATA_PROCESSING() As String
            Get
                Return ResourceManager.GetString("MSG_DATA_PROCESSING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_ADJ_RANGE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_ADJ_RANGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_ADJ_SETTING_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_ADJ_SETTING_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_AW_RANGE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_AW_RANGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_AW_SETTING() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_AW_SETTING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_AW_SETTING_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_AW_SETTING_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_ALREADY_CONNECT() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_ALREADY_CONNECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_DATAFILE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_DATAFILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_DATAFILE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_DATAFILE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_DISCONNECT() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_DISCONNECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_DISCONNECT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_DISCONNECT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CELL_STATUS_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CELL_STATUS_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_CTRL() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_CTRL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_IO() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_IO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_LOGDATA() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_LOGDATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_NORESPONSE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_NORESPONSE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_TIMEOUT() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_TIMEOUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_COMM_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_COMM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DATA_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DATA_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DEVICEINFO() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DEVICEINFO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DEVICEINFO_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DEVICEINFO_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DEVICENONE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DEVICENONE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_DEVICENONE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_DEVICENONE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_GETLOG() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_GETLOG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_GETLOG_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_GETLOG_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_HUMI_COEFS() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_HUMI_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_LOGFILE_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_LOGFILE_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_LOGFILEERASE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_LOGFILEERASE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_LOGFILEERASE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_LOGFILEERASE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_NOT_TARGET_FILE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_NOT_TARGET_FILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_NOTACCEPT() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_NOTACCEPT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_SETCLOCK() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_SETCLOCK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_SETCLOCK_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_SETCLOCK_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_STDAW_SET() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_STDAW_SET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_STDAW_SET_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_STDAW_SET_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_EXEC_LOGFILE_DOWNLOAD() As String
            Get
                Return ResourceManager.GetString("MSG_EXEC_LOGFILE_DOWNLOAD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_EXEC_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_EXEC_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FILESAVE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FILESAVE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_ALL_POINT() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_ALL_POINT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_ALL_POINT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_ALL_POINT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_AW_COEFS() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_AW_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_AW_COEFSSET() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_AW_COEFSSET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_AW_COEFSSET_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_AW_COEFSSET_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CAL_COEFS() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CAL_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CALDATA_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CALDATA_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_ADJ() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_ADJ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_CELLSAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_CELLSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_INIT() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_INIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_INIT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_INIT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_QUICK_SPAN() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_QUICK_SPAN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_SAVE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_SAVE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CELLDATA_STABILITY_SPAN() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CELLDATA_STABILITY_SPAN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_COEFSRESET_QUICK() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_COEFSRESET_QUICK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_COEFSRESET_STABILITY() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_COEFSRESET_STABILITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CSVFILE_ADD() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CSVFILE_ADD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_CSVFILE_SAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_CSVFILE_SAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_GET_AWADJUST() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_GET_AWADJUST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_GET_AWADJUST_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_GET_AWADJUST_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_LOGDATA_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_LOGDATA_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_LOGFILEERASE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_LOGFILEERASE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_LOGFILEERASE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_LOGFILEERASE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_MEASUREDATA_FILESAVE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_MEASUREDATA_FILESAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_MEASUREMODE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_MEASUREMODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_MEASUREMODE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_MEASUREMODE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_RESPONSETIME_ADJVALUE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_RESPONSETIME_ADJVALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_RESPONSETIME_ADJVALUE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_RESPONSETIME_ADJVALUE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST_QUICK() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST_QUICK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST_QUICK_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST_QUICK_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST_STABILITY() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST_STABILITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST_STABILITY_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST_STABILITY_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWADJUST_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWADJUST_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWDIGIT() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWDIGIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SET_AWDIGIT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SET_AWDIGIT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCALCOEFSALARM() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCALCOEFSALARM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCALCOEFSALARM_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCALCOEFSALARM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCELLTEMPMONITOR() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCELLTEMPMONITOR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCELLTEMPMONITOR_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCELLTEMPMONITOR_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCLOCK() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCLOCK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_FINISH_SETCLOCK_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_FINISH_SETCLOCK_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_GET_LOG_CANCEL() As String
            Get
                Return ResourceManager.GetString("MSG_GET_LOG_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_GET_LOG_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_GET_LOG_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_INFO_LOGGETSTOP() As String
            Get
                Return ResourceManager.GetString("MSG_INFO_LOGGETSTOP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_INFO_POINT_START() As String
            Get
                Return ResourceManager.GetString("MSG_INFO_POINT_START", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_INFO_POINT_START_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_INFO_POINT_START_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_MODE_QUICK() As String
            Get
                Return ResourceManager.GetString("MSG_MODE_QUICK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_MODE_STABILITY() As String
            Get
                Return ResourceManager.GetString("MSG_MODE_STABILITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_NO_FINISH_POINT() As String
            Get
                Return ResourceManager.GetString("MSG_NO_FINISH_POINT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_NO_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_NO_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_NONE() As String
            Get
                Return ResourceManager.GetString("MSG_NONE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_APPLICATION_EXIT() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_APPLICATION_EXIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_APPLICATION_EXIT_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_APPLICATION_EXIT_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_CALHUMI_CANCEL() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_CALHUMI_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_CALHUMI_CANCEL_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_CALHUMI_CANCEL_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_COEFSRESET_NO_EXECUTE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_COEFSRESET_NO_EXECUTE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_COEFSRESET_NO_EXECUTE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_COEFSRESET_NO_EXECUTE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_COEFSRESET_QUICK() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_COEFSRESET_QUICK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_COEFSRESET_STABILITY() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_COEFSRESET_STABILITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_COEFSRESET_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_COEFSRESET_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_DATAFILEDELETE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_DATAFILEDELETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_DATAFILEDELETE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_DATAFILEDELETE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_DATANOTSAVE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_DATANOTSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_DATANOTSAVE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_DATANOTSAVE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_LOGFILEERASE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_LOGFILEERASE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_LOGFILEERASE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_LOGFILEERASE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_MEASUREDATA_NOTSAVE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_MEASUREDATA_NOTSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_NEXTCAL() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_NEXTCAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_NEXTCAL_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_NEXTCAL_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_RESAMPLING() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_RESAMPLING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_RESAMPLING_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_RESAMPLING_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_QUERY_RESPONSETIME_ADJVALUE_NOTSAVE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_NEWMAKE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_NEWMAKE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_NEWMAKE_FINISH() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_NEWMAKE_FINISH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_NEWMAKE_FINISH_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_NEWMAKE_FINISH_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_NEWMAKE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_NEWMAKE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_UPDATE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_UPDATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_UPDATE_FINISH() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_UPDATE_FINISH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_UPDATE_FINISH_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_UPDATE_FINISH_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_REGISTRY_UPDATE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_REGISTRY_UPDATE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STATUS_AGING() As String
            Get
                Return ResourceManager.GetString("MSG_STATUS_AGING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STATUS_CELL_READY() As String
            Get
                Return ResourceManager.GetString("MSG_STATUS_CELL_READY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STATUS_SAMPLE_FINISH() As String
            Get
                Return ResourceManager.GetString("MSG_STATUS_SAMPLE_FINISH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STATUS_SAMPLING() As String
            Get
                Return ResourceManager.GetString("MSG_STATUS_SAMPLING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STOP_SAMPLE() As String
            Get
                Return ResourceManager.GetString("MSG_STOP_SAMPLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_STOP_SAMPLE_TITLE() As String
            Get
                Return ResourceManager.GetString("MSG_STOP_SAMPLE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TITLE_CHANGE_LANGUAGE() As String
            Get
                Return ResourceManager.GetString("MSG_TITLE_CHANGE_LANGUAGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_YES() As String
            Get
                Return ResourceManager.GetString("MSG_YES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_CELL_TEMP() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_CELL_TEMP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_COMMENT() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_COMMENT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_HUMI() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_HUMI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_JUDGE_RANGE() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_JUDGE_RANGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_JUDGE_TIME() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_JUDGE_TIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_LOG_INTERVAL() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_LOG_INTERVAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_MEASURE_DATETIME() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_MEASURE_DATETIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_MEASURE_MODE() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_MEASURE_MODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_MEASURE_VALUE() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_MEASURE_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_PERSON() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_PERSON", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_SERIAL_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PRINT_TITLE_TEMP() As String
            Get
                Return ResourceManager.GetString("PRINT_TITLE_TEMP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RESPONSE_TIME_FILE_SAVE_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("RESPONSE_TIME_FILE_SAVE_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STR_START_BTN() As String
            Get
                Return ResourceManager.GetString("STR_START_BTN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STR_STOP_BTN() As String
            Get
                Return ResourceManager.GetString("STR_STOP_BTN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TEMP_UNIT() As String
            Get
                Return ResourceManager.GetString("TEMP_UNIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TIME_UNIT_MINUTE() As String
            Get
                Return ResourceManager.GetString("TIME_UNIT_MINUTE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TIME_UNIT_SECOND() As String
            Get
                Return ResourceManager.GetString("TIME_UNIT_SECOND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_AW_DISP_DIGIT() As String
            Get
                Return ResourceManager.GetString("TITLE_AW_DISP_DIGIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_AW_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_AW_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CALDATA_ITEM_TITLE() As String
            Get
                Return ResourceManager.GetString("TITLE_CALDATA_ITEM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CALIB_COEFS() As String
            Get
                Return ResourceManager.GetString("TITLE_CALIB_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CALIB_DATE() As String
            Get
                Return ResourceManager.GetString("TITLE_CALIB_DATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CALIB_LINE_TYPE() As String
            Get
                Return ResourceManager.GetString("TITLE_CALIB_LINE_TYPE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CALIB_MODE() As String
            Get
                Return ResourceManager.GetString("TITLE_CALIB_MODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_COEFS_ALARM() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_COEFS_ALARM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_DATA_FILE() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_DATA_FILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_QUICK_COEFS() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_QUICK_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_STABILITY_COEFS() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_STABILITY_COEFS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_TEMP_ERROR() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_TEMP_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_TEMP_MAX() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_TEMP_MAX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_TEMP_MIN() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_TEMP_MIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_TEMP_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_TEMP_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_CELL_TYPE() As String
            Get
                Return ResourceManager.GetString("TITLE_CELL_TYPE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_COMMENT() As String
            Get
                Return ResourceManager.GetString("TITLE_COMMENT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("TITLE_FILE_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_HUMI_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_HUMI_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_JUDGE_RANGE() As String
            Get
                Return ResourceManager.GetString("TITLE_JUDGE_RANGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_JUDGE_TIME() As String
            Get
                Return ResourceManager.GetString("TITLE_JUDGE_TIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_LOG_DATA_COUNT() As String
            Get
                Return ResourceManager.GetString("TITLE_LOG_DATA_COUNT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_LOG_INTERVAL() As String
            Get
                Return ResourceManager.GetString("TITLE_LOG_INTERVAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MAKER_CELL_DATA_FILE() As String
            Get
                Return ResourceManager.GetString("TITLE_MAKER_CELL_DATA_FILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MAKER_CELL_QUICK() As String
            Get
                Return ResourceManager.GetString("TITLE_MAKER_CELL_QUICK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MAKER_CELL_STABILITY() As String
            Get
                Return ResourceManager.GetString("TITLE_MAKER_CELL_STABILITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_5MIN_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_5MIN_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_DATA() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_DATA_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_DATA_FILE_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_DATETIME() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_DATETIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_LOG() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_LOG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_MODE() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_MODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_TIME() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_TIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_TIME_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_TIME_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_MEASURE_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_MEASURE_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_OPERATOR_NAME() As String
            Get
                Return ResourceManager.GetString("TITLE_OPERATOR_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_PERSON() As String
            Get
                Return ResourceManager.GetString("TITLE_PERSON", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_PRINTER_SELECT() As String
            Get
                Return ResourceManager.GetString("TITLE_PRINTER_SELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_RESPONSE_TIME_ADJ_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_RESPONSE_TIME_ADJ_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_SAVE_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("TITLE_SAVE_FILE_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_SAVE_INTERVAL() As String
            Get
                Return ResourceManager.GetString("TITLE_SAVE_INTERVAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString("TITLE_SERIAL_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_STDAW() As String
            Get
                Return ResourceManager.GetString("TITLE_STDAW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TITLE_TEMP_VALUE() As String
            Get
                Return ResourceManager.GetString("TITLE_TEMP_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USB_CONNECT_ERROR() As String
            Get
                Return ResourceManager.GetString("USB_CONNECT_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USER_CELL_DATA_FILE_FILTER() As String
            Get
                Return ResourceManager.GetString("USER_CELL_DATA_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USER_LINE_TYPE_0() As String
            Get
                Return ResourceManager.GetString("USER_LINE_TYPE_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USER_LINE_TYPE_1() As String
            Get
                Return ResourceManager.GetString("USER_LINE_TYPE_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USER_LINE_TYPE_2() As String
            Get
                Return ResourceManager.GetString("USER_LINE_TYPE_2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
