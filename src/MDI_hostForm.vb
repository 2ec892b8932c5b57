' Declares the designer-generated part of an MDI host window. It holds the fields for the menus,
' toolbar, status strip, print and file dialogs, serial port and timers, plus Win32 imports for
' screen capture, system-menu editing and file-association lookup. The class is Partial, so these
' members join every other Partial declaration of MDI_hostForm into one type at compile time. It
' also holds shared state such as references to child chart forms, port and file names, data
' buffers, counters and flags. Reference fields start as Nothing and numeric fields as zero until
' code assigns them.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is WithEvents. A handler whose Handles clause names a field stays
    ''' attached to whatever object that field holds: assigning a new object moves the handlers to
    ''' it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 電気炉pToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SerialPort raises DataReceived and ErrorReceived on a thread-pool thread, not the UI thread,
    ''' so a handler for this field that touches controls has to go through Invoke or BeginInvoke.
    ''' </summary>
    Friend WithEvents MsPort As System.IO.Ports.SerialPort
    Friend WithEvents 編集EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全てクリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GurafuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ書込みToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents リンクパターン読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 運転開始ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プログラムファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 運転記録ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通信ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and keeps printing only while the handler sets
    ''' HasMorePages to True; the preview and print dialogs can both point at this one document.
    ''' </summary>
    Friend WithEvents Pd1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents 通信OFFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents graphFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 閉じるgraphFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷graphFileMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are Windows Forms timers, so Tick runs on the UI thread and needs no marshaling, but a
    ''' slow Tick handler freezes the window for as long as it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolcomStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tool_REC_Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 運転停止ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 受信データ保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 停止ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行の挿入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自動接続ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents WaitTimer As System.Windows.Forms.Timer
    Friend WithEvents OnCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents ScrollTimer As System.Windows.Forms.Timer
    Friend WithEvents 最下位の行挿入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sMainExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripStatusLabelMsg As System.Windows.Forms.ToolStripStatusLabel

    '画面キャプチャ:
    Const SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' When OR-ed with SRCCOPY into the raster operation, CAPTUREBLT makes BitBlt also copy windows
    ''' layered over the source area, not just the plain pixels.
    ''' </summary>
    Const CAPTUREBLT As Integer = &H40000000
    ''' <summary>
    ''' Returns a device context for the window's client area, or for the whole screen when hWnd is
    ''' IntPtr.Zero; each handle returned has to be given back through ReleaseDC with the same hWnd.
    ''' </summary>
    <DllImport("user32.dll")> Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' Returns 1 when the context was released and 0 when it was not.
    ''' </summary>
    <DllImport("user32.dll")> Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDc As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' Copies a width-by-height block from the source context at (xSrc, ySrc) to the destination at
    ''' (xDest, yDest) using the raster operation in dwRop; a zero return means the copy failed.
    ''' </summary>
    <DllImport("gdi32.dll")> Public Shared Function BitBlt(ByVal hDestDC As IntPtr, ByVal xDest As Integer, ByVal yDest As Integer, ByVal width As Integer, ByVal height As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    End Function

    ''' <summary>
    ''' These public child-form references are Nothing until assigned, so reaching through one
    ''' before its form is created, for example cFormChild1 on its own, throws
    ''' NullReferenceException.
    ''' </summary>
    Public cFormChild1 As sMainForm
    ''--------------------------------------------------------------------------------
    Public gFormTime As FmChart
    Public gFormSegment As FmSegGraph
    '----------
    Public gFrmRecTime As FmChart_rec
    Private timCount As Integer
    ''' <summary>
    ''' Short holds only -32768 to 32767, and Visual Basic checks integer overflow by default, so
    ''' adding 1 to 32767 throws OverflowException instead of wrapping.
    ''' </summary>
    Private CountA As Short


    Private SCo As Integer
    Private befTim As Long
    Private hPortName As String
    ''' <summary>
    ''' The name has no directory part, so a path built from it alone resolves against the process's
    ''' current directory, not the executable's folder.
    ''' </summary>
    Private Const initFileName As String = "PortNameInit.txt"
    Private FilName As String
    Private optPorts As String()

    Private firstN As Integer
    Private decN As Integer

    ''' <summary>
    ''' Nothing until assigned, so indexing it first throws NullReferenceException; once assigned,
    ''' its bounds stay fixed unless the array is replaced or ReDim'd.
    ''' </summary>
    Public gFileData As String()
    Public gDataBuf As String

    Private pCntLine As Integer
    ''' <summary>
    ''' A Const is substituted at compile time at each use, so changing 12 here changes every use
    ''' after a rebuild.
    ''' </summary>
    Private Const cLineMax As Integer = 12

    '---------------------------------------------
    Public gSrcRow As Integer
    Public gwriteSeg As Integer

    Public recDataFileName As String
    Public RxStsdataFileName As String
    Public recPlayFileName As String
    Private tysFlag As Integer
    ''--------------------
    'プログラムパターン保存フォルダ
    Public pbFolder As String

    Private pLineData As String()
    Private HelpFilePath As String

    ''' <summary>
    ''' A Boolean field starts as False, so anything reading it before it is set sees False.
    ''' </summary>
    Public cnnectFlag As Boolean


    Public gPattNo As String
    Private pTimeInterval As Integer
    Private pChekCnt As Integer

    ''-------------------------------------------
    Private memoryImage As Bitmap
    ''' <summary>
    ''' Covers the whole window, including title bar and borders, unlike GetDC which covers only the
    ''' client area; its handle is also returned through ReleaseDC.
    ''' </summary>
    <DllImport("user32.dll")> Private Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' Returns the window the user is working in, which may belong to another process, and can be
    ''' IntPtr.Zero while activation is changing.
    ''' </summary>
    <DllImport("user32.dll")> Private Shared Function GetForegroundWindow() As IntPtr
    End Function
    ''' <summary>
    ''' lpRect is ByRef so the native call writes the window's outer bounds, in screen coordinates,
    ''' back into the caller's structure; a zero return means the call failed and the structure
    ''' cannot be relied on.
    ''' </summary>
    <DllImport("user32.dll")> Private Shared Function GetWindowRect(ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    End Function
    ''' <summary>
    ''' Asks the window to draw itself into hDC, so it can capture a window that is covered by
    ''' others; nFlags 0 draws the whole window including its frame.
    ''' </summary>
    <DllImport("User32.dll")> Private Shared Function PrintWindow(ByVal hwnd As IntPtr, ByVal hDC As IntPtr, ByVal nFlags As Integer) As Boolean
    End Function
    ''----------------------------------------------------------
    'form modal 閉じる
    Public Const SC_CLOSE As Long = &HF060&
    ''' <summary>
    ''' With MF_BYCOMMAND, RemoveMenu reads nPosition as a command ID such as SC_CLOSE rather than a
    ''' zero-based position in the menu.
    ''' </summary>
    Public Const MF_BYCOMMAND As Long = &H0&

    ''' <summary>
    ''' A bRevert of 0 returns a handle to the window's own editable copy of the system menu; a
    ''' nonzero value resets the menu to the default and returns IntPtr.Zero.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr

    ''' <summary>
    ''' Removing the SC_CLOSE item from a window's system menu also disables that window's title-bar
    ''' close button; a zero return means nothing was removed.
    ''' </summary>
    Public Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private infEndflg As Integer

#Region "関連付け"
    ''' <summary>
    ''' Auto binds to the Unicode entry point on NT-based Windows. pcchOut must hold the
    ''' StringBuilder's capacity in characters on entry and receives the length on return; the
    ''' result is an HRESULT where 0 means success. The input strings go as plain LPTStr, so
    ''' Nothing goes as NULL.
    ''' </summary>
    Private Declare Auto Function AssocQueryString Lib "Shlwapi.dll" _
        (ByVal flags As AssocF, ByVal str As AssocStr,
        <MarshalAs(UnmanagedType.LPTStr)> ByVal pszAssoc As String,
        <MarshalAs(UnmanagedType.LPTStr)> ByVal pszExtra As String,
        <Out()> ByVal pszOut As StringBuilder,
        <[In](), Out()> ByRef pcchOut As UInt32) As UInt32
#End Region


End Class
