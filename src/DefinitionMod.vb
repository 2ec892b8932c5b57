''' <summary>
''' Holds the settings shared across the program: the INI folder suffix, the INI file name, and the
''' section and key names under which two folder paths are stored. It also holds the folder paths
''' that FunctionMod fills in at startup, the caller name that MyFunction records, and the ANSI
''' kernel32 profile-string declarations used to read and write the INI file.
''' </summary>
Module DefinitionMod
    '開始位置
    Public Const DEF_Path_ini As String = "\Ini"
    ''' <summary>
    ''' Folder that holds ZENTEDEX_SYSTEM.INI. IniDataGet creates it before reading.
    ''' </summary>
    Public Path_ini As String

    'iniファイル
    Public Const ZENTEDEX_INIFILE As String = "ZENTEDEX_SYSTEM.INI"
    Public Const ZENTEDEX_INI_APPNAME As String = "KDFCTL"
    Public Const ZENTEDEX_INI_UNTEN As String = "UNTENPATH"
    Public Const ZENTEDEX_INI_CSV As String = "CSVPATH"
    Public FolderUnten As String
    Public FolderCsv As String

    Public PinFormMOTO As String    '呼び元

    Private memoryImage As Bitmap

    Private Const SRCCOPY As Integer = 13369376

    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

End Module
