' Reads and writes ZENTEDEX_SYSTEM.INI through the kernel32 profile functions and resolves two
' working folders at startup. IniDataGet creates the INI folder and the file if they are missing,
' then reads each folder key through GetIniFileStr. A value is kept only if its root drive is
' among the drives present; otherwise a folder beside AppPath is used and written back through
' PutIniFile. The INI location is built from Path_ini, so Path_ini needs a value before IniDataGet
' runs. Errors are shown in a message box rather than thrown to the caller.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Text
Imports System
Imports System.Diagnostics

Module FunctionMod


    ''' <summary>
    ''' INIファイル読み込み
    ''' </summary>
    ''' <param name="G_IniFileName">String:ファイル名</param>
    ''' <param name="strSection">Strings:セクション</param>
    ''' <param name="strItem">Strings:項目名</param>
    ''' <param name="str1">Strings:出力文字</param>
    ''' <returns>True:正常　False:異常</returns>
    Public Function GetIniFileStr(ByRef G_IniFileName As String, ByRef strSection As String, ByRef strItem As String, ByRef str1 As String) As Boolean
        Dim ret As Integer
        'ｲﾝﾆﾌｧｲﾙから取り出した文字列を格納するバッファを確保(2016/8/3)
        Dim rtn As StringBuilder = New StringBuilder()
        Try
            ' GetPrivateProfileString copies at most Capacity minus one characters, so longer
            ' values come back cut short.
            rtn.Capacity = 256
            '指定したセクションのキー名の値を取得
            ret = GetPrivateProfileString(strSection, strItem, "", rtn, rtn.Capacity, G_IniFileName)
            ' The return value is the number of characters copied, and the default is empty. A
            ' missing key and a blank value therefore both count as failure, and str1 keeps
            ' whatever it held before.
            If ret = 0 Then
                '読み込み失敗
                Return False
            Else
                '返り値を代入--------------------------
                str1 = rtn.ToString()
                'コメント分は読み飛ばし----------------------------------
                If InStr(str1, "'") <> 0 Then   'VBコメント
                    ' Everything from the first apostrophe onward is dropped, so "D:\Run 'main"
                    ' becomes "D:\Run " with its trailing space kept. The '#' cut below works the
                    ' same way, so either marker ends the value.
                    str1 = Microsoft.VisualBasic.Left(str1, InStr(str1, "'") - 1)   'コメントの前で文字列をカット
                End If
                '2013/02/26 iniファイルのコメントを追加
                If InStr(str1, "#") <> 0 Then   '#ｺﾒﾝﾄ
                    str1 = Microsoft.VisualBasic.Left(str1, InStr(str1, "#") - 1)
                End If
                ' True is returned even when the cuts leave an empty string, so callers test the
                ' text as well as the result.
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes on the Win32 result unchanged: nonzero on success, zero on failure. The callers here
    ''' ignore it.
    ''' </summary>
    Public Function PutIniFile(ByRef G_IniFileName As String, ByRef strSection As String, ByRef strItem As String, ByRef str1 As String) As Integer
        PutIniFile = WritePrivateProfileString(strSection, strItem, str1, G_IniFileName)
    End Function

    ''' <summary>
    ''' 初期データ取得
    ''' </summary>
    Public Sub IniDataGet()
        Dim tekiyou_FLG As Boolean
        Dim str As String = ""
        Dim drives As IO.DriveInfo() = IO.DriveInfo.GetDrives()
        Dim setDrive As ArrayList = New ArrayList()
        Dim i As Integer = 0
        Dim strDrive As String = ""

        Try
            'ドライブ一覧取得
            For Each dr As IO.DriveInfo In drives
                Console.WriteLine(dr.Name)
                setDrive.Add(dr.Name)
            Next dr

            'Iniファイルフォルダが存在しない場合
            Foldermk(Path_ini)
            ' The Using block closes the new file at once, leaving it empty for the profile calls
            ' to fill.
            If File.Exists(Path_ini & "\ZENTEDEX_SYSTEM.INI") = False Then   'ZENTEDEX_SYSTEM.INIの作成
                Using fs As System.IO.FileStream = System.IO.File.Create(Path_ini & "\ZENTEDEX_SYSTEM.INI")
                End Using
            End If

            '運転フォルダ
            str = ""
            ' If no drives were listed, the loop below never runs, so the flag keeps this read
            ' result.
            tekiyou_FLG = GetIniFileStr(Path_ini & "\" & ZENTEDEX_INIFILE, ZENTEDEX_INI_APPNAME, ZENTEDEX_INI_UNTEN, str)
            If str.Trim <> "" Then
                'ドライブが存在するか
                strDrive = Path.GetPathRoot(str)
                For i = 0 To setDrive.Count - 1
                    If String.Equals(strDrive, setDrive(i), StringComparison.OrdinalIgnoreCase) Then
                        tekiyou_FLG = True
                        Exit For
                    Else
                        ' A mismatch resets the flag and only a match leaves the loop, so after
                        ' the loop the flag tells whether any drive matched.
                        tekiyou_FLG = False
                    End If
                Next i
            Else
                ' A value that is empty once its comment is cut takes the default too.
                tekiyou_FLG = False
            End If

            'iniファイルが読めない場合
            If tekiyou_FLG = False Then
                ' AppPath "C:\App\ZENTEDEX.exe" gives "C:\App\DataBackup". It is written back so the
                ' next start finds a valid value.
                str = Path.GetDirectoryName(AppPath) & "\DataBackup"
                strDrive = str
                PutIniFile(Path_ini & "\" & ZENTEDEX_INIFILE, ZENTEDEX_INI_APPNAME, ZENTEDEX_INI_UNTEN, strDrive)
            End If
            ' FolderUnten keeps the value as read, including any spaces left before a cut comment.
            FolderUnten = str
            Foldermk(str)

            'CSVフォルダ
            str = ""
            tekiyou_FLG = GetIniFileStr(Path_ini & "\" & ZENTEDEX_INIFILE, ZENTEDEX_INI_APPNAME, ZENTEDEX_INI_CSV, str)
            If str.Trim <> "" Then
                'ドライブが存在するか
                strDrive = Path.GetPathRoot(str)
                For i = 0 To setDrive.Count - 1
                    If String.Equals(strDrive, setDrive(i), StringComparison.OrdinalIgnoreCase) Then
                        tekiyou_FLG = True
                        Exit For
                    Else
                        tekiyou_FLG = False
                    End If
                Next i
            Else
                ' A value that is empty once its comment is cut takes the default too.
                tekiyou_FLG = False
            End If

            'iniファイルが読めない場合
            If tekiyou_FLG = False Then
                ' With AppPath "C:\App\ZENTEDEX.exe", this gives "C:\App\csvData", which is also
                ' written back.
                str = Path.GetDirectoryName(AppPath) & "\csvData"
                strDrive = str
                PutIniFile(Path_ini & "\" & ZENTEDEX_INIFILE, ZENTEDEX_INI_APPNAME, ZENTEDEX_INI_CSV, strDrive)
            End If
            FolderCsv = str
            Foldermk(str)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the path one segment at a time after the root. "C:\App\DataBackup" checks "C:\App\"
    ''' and then "C:\App\DataBackup\", creating each folder that is missing. Segments are trimmed,
    ''' so a trailing space is dropped here. Only ten levels below the root are handled.
    ''' </summary>
    Public Sub Foldermk(ByVal p_name As String)
        Dim nameCh1 As String = ""
        Dim nameCh2 As String = p_name
        Dim idx As Long

        Try
            nameCh1 = Mid(nameCh2, 1, InStr(nameCh2, "\"))  'X:\以前ｶｯﾄ

            For idx = 0 To 9
                nameCh2 = Mid(nameCh2, InStr(nameCh2, "\") + 1) '\以降取出し
                If InStr(nameCh2, "\") <> 0 Then
                    nameCh1 = nameCh1 & Trim(Microsoft.VisualBasic.Left(nameCh2, InStr(nameCh2, "\")))
                Else
                    nameCh1 = nameCh1 & Trim(nameCh2) & "\"
                    nameCh2 = ""
                End If
                If "" = StrConv(Dir(nameCh1, FileAttribute.Directory), VbStrConv.Uppercase) Then    'ディレクトリ存在チェック
                    ' MkDir runs only when Directory.Exists also reports the folder missing.
                    If Not Directory.Exists(nameCh1) Then
                        MkDir(nameCh1)
                    End If
                End If
                If nameCh2 = "" Then
                    Exit For
                End If
            Next idx
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' メソッド自動取得
    ''' </summary>
    Public Sub MyFunction()
        ' Frame 1 is the caller of MyFunction, so PinFormMOTO receives that calling method's name.
        Dim CurrentMethod As StackFrame = New StackFrame(1)
        PinFormMOTO = CurrentMethod.GetMethod().Name.ToString()
    End Sub

End Module
