''' <summary>
''' Holds program-wide constants and shared state: the control codes that frame serial messages,
''' status and chart label texts, table bounds, the current command mode and the shared data tables.
''' </summary>
Module Module1

    ''' <summary>
    ''' ASCII codes used with Chr: STX and ETX wrap a message body, CR LF ends it, and ACK or NAK
    ''' starts a reply.
    ''' </summary>
    Public Const cSTX As Integer = 2
    Public Const cETX As Integer = 3
    Public Const cACK As Integer = 6
    Public Const cNAK As Integer = 21
    Public Const cCR As Integer = 13
    Public Const cLF As Integer = 10

    Public Startflg As Short = 1
    Public Const Version As String = "1.0.0"
    Public Const TypeName As String = "ZENTEDEX-75Plus 通信ｿﾌﾄ"

    Public Const dSS As String = "SS待"
    Public Const dAT As String = "AT中"
    Public Const dMO As String = "運転中"
    Public Const dMS As String = "運転停止"
    Public Const dOT As String = "ｵｰﾊﾞｰﾃﾝﾌﾟ"
    Public Const dTD As String = "熱電対断線"
    Public Const TG1 As String = "ﾄﾚﾝﾄﾞ1《時間単位》"
    Public Const SG2 As String = "ﾄﾚﾝﾄﾞ2《セグメント単位》"
    Public Const ACD As String = "ﾃﾞｰﾀ取得中"
    Public Const DAS As String = "ﾃﾞｰﾀ停止"
    Public USFlg As Boolean

    Public Const PBR As Integer = 19200 'PortBand
    Public Const PDB As Short = 8
    Public Const FolderHelp As String = "ZENTEDEX-75Plus通信ｿﾌﾄHelp"

    Public csvFlg As Boolean
    Public runFlg As Boolean

    Public Sta1Flg As Boolean
    Public Sta2Flg As Boolean
    Public StaRFlg As Boolean
    ''' <summary>
    ''' These are upper bounds, not counts: mainData has 101 rows and 18 columns, and SaveFirst
    ''' writes columns 0 to 16.
    ''' </summary>
    Public Const RowMax As Short = 100
    Public Const ColMax As Short = 17
    Public Const SegMax As Short = 99
    Public Const MaxEvent As Short = 200
    Public Const SetValueMax As Short = 1100
    Public Const RecRowMax As Integer = 719880
    Public Const RecColMax As Short = 11
    Public Const RecEMax As Integer = 59990
    Public patxt As String
    Public pat As String
    Public cursolflg As Integer

    ''' <summary>
    ''' The folder part of AppPath is the base for the default DataBackup and csvData folders.
    ''' </summary>
    '開始位置
    Public AppPath As String = ""

    Public bAT_Lamp As Boolean
    Public SSTflg As Boolean = True  'START待ちフラグ
    Public SSEflg As Boolean = True  'START待ちフラグ

    Public bSTS_END_EnFlag As Boolean
    Public bSTS_StateFlag As Boolean

    Public Tempset As Integer
    Public TempsetFlg As Short

    Public PROG_NO As String

    ''' <summary>
    ''' Only bNone_flag lets the receive handler trim STX frames. WaitTimer acts on bRUN_flag,
    ''' bEND_STOP_flag and bWrite_flag, and Timer2 retries only in bCOM_En_flag.
    ''' </summary>
    Public bComandFlag As eCmandFlag

    Public Enum eCmandFlag
        bRUN_flag = 1
        bRDP_flag = 2
        bSTOP_flag = 3
        bWrite_flag = 4
        bTMP_flag = 5
        bEND_flag = 6
        bEND_STOP_flag = 7
        bATS_flag = 8
        bATQ_flag = 9
        bPAS_flag = 10
        bCOM_En_flag = 11
        bCOM_Enable_flag = 12
        bNone_flag = 0
    End Enum

    Public GlobalData(RowMax, ColMax) As String
    Public mainData(RowMax, ColMax) As String
    Public RecmainData(RecRowMax, RecColMax) As String
    ''' <summary>
    ''' Entry 8 is copied to gFormTime's label 8 and is set to DAS when recording stops.
    ''' </summary>
    Public gChartLabText(20) As String
End Module
