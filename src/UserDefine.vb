''' <summary>
''' Shared enumerations for a data state flag and form identifiers.
''' </summary>
Module UserDefine
    Public Enum enumDATAFLAG
        DATA_NONE = 0
        DATA_GET = 1
        DATA_SAVED = 2
    End Enum

    Public Enum enumFORM
        FORM_MAIN
        FORM_FILE_MANAGE
    End Enum
End Module
