''' <summary>
''' The folder part of AppPath is the base for the default DataBackup and csvData folders.
''' </summary>
Module Module1
    '開始位置
    Public AppPath As String = ""

End Module
