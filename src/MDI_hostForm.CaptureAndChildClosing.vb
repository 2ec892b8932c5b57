' Copies pixels from the desktop or the foreground window into a new Bitmap with GDI BitBlt, and
' handles the closing of two MDI child windows. Both capture functions get a source device
' context, size a bitmap, blit into the bitmap's own device context, then release both contexts
' before returning a bitmap that the caller must dispose. Both closing handlers refuse to close
' while RecordFlg is True. Otherwise they drop the form reference and reset the flags tied to it.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Ports
Imports System.Threading

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bitmap takes the primary screen's size, so a 1920x1080 primary screen gives a 1920x1080
    ''' image copied from desktop origin 0,0.
    ''' </summary>
    Public Shared Function CaptureScreen() As Bitmap
        ' デスクトップ画面のデバイスコンテキストを取得.
        Dim desktop As IntPtr = GetDC(IntPtr.Zero)

        ' デスクトップ画面と同じ大きさのImageオブジェクトを作成する.
        Dim CurrentScreen As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)

        ' Imageオブジェクトのデバイスコンテキストを取得.
        Dim g As Graphics = Graphics.FromImage(CurrentScreen)
        ' The Graphics cannot draw while the HDC is held, so ReleaseHdc must run before Dispose.
        Dim hDC As IntPtr = g.GetHdc()

        ' デスクトップ画面をImageオブジェクトにコピーする.
        BitBlt(hDC, 0, 0, CurrentScreen.Width, CurrentScreen.Height, desktop, 0, 0, SRCCOPY)

        ' Imageオブジェクトのデバイスコンテキストを解放.
        g.ReleaseHdc(hDC)
        g.Dispose()

        ' デスクトップ画面のデバイスコンテキストを解放する.
        ReleaseDC(IntPtr.Zero, desktop)

        ' 作成したImageオブジェクトを返す.
        Return CurrentScreen
    End Function


    ''' <summary>
    ''' A zero width or height from the window rect makes the Bitmap constructor throw; the window
    ''' DC is released before the exception goes on.
    ''' </summary>
    Public Shared Function CaptureActiveWindow() As Bitmap
        ' アクティブなウィンドウのウィンドウハンドルを取得.
        Dim hWnd As IntPtr = GetForegroundWindow()
        ' アクティブなウィンドウのデバイスコンテキストを取得.
        Dim desktop As IntPtr = GetWindowDC(hWnd)

        ' アクティブなウィンドウの大きさを取得.
        Dim r As RECT
        ' The rect is in screen coordinates, so a window from left 100 to right 900 gives an
        ' 800-pixel-wide bitmap. The window DC starts at the window's own top-left corner, which
        ' matches the BitBlt source origin 0,0.
        GetWindowRect(hWnd, r)
        ' アクティブなウィンドウと同じ大きさのImageオブジェクトを作成.
        Dim CurrentScreen As Bitmap
        Try
            CurrentScreen = New Bitmap(r.right - r.left, r.bottom - r.top)
        Catch
            ReleaseDC(hWnd, desktop)
            Throw
        End Try

        ' Imageオブジェクトのデバイスコンテキストを取得.
        Dim g As Graphics = Graphics.FromImage(CurrentScreen)
        Dim hDC As IntPtr = g.GetHdc

        ' アクティブなウィンドウをImageオブジェクトにコピーする.
        BitBlt(hDC, 0, 0, CurrentScreen.Width, CurrentScreen.Height, desktop, 0, 0, SRCCOPY)

        ' Imageオブジェクトのデバイスコンテキストを解放する.
        g.ReleaseHdc(hDC)
        g.Dispose()

        ' アクティブなウィンドウのデバイスコンテキストを解放する.
        ReleaseDC(hWnd, desktop)

        ' 作成したImageオブジェクトを返す.
        Return CurrentScreen
    End Function

    ''' <summary>
    ''' ﾄﾚﾝﾄﾞデータのウィンドウ(cFormChild1)を閉じるとき
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cFormChild1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If RecordFlg = True Then
            e.Cancel = True
        End If
        ' Testing e.Cancel rather than only RecordFlg also honours a cancel set before this
        ' handler ran.
        If e.Cancel = False Then
            ' Close all child forms of the parent.
            Dim ChildForm As Form
            For Each ChildForm In Me.MdiChildren
                ' Every other MDI child is closed, but the one named sMainForm stays open.
                If ChildForm.Name <> "sMainForm" Then
                    ChildForm.Close()
                End If
            Next
            '*************************************************************************************************************************************
            gFormTime = Nothing
            Sta1Flg = False

            gFormSegment = Nothing
            Sta2Flg = False

            gFrmRecTime = Nothing
            StaRFlg = False

            graph_False()
            Unten_STop_Start_False()
            Tuusin_setuzoku() '60788ADD

            編集EToolStripMenuItem.Visible = False
            cFormChild1 = Nothing

        End If
    End Sub
    ''' <summary>
    ''' ﾄﾚﾝﾄﾞ表示をしているウィンドがあるとき、この操作を無効にする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub gFormTime_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If RecordFlg = True Then
            e.Cancel = True
        End If
        If e.Cancel = False Then
            gFormTime = Nothing
            Sta1Flg = False
            SSTflg = True
            ' The menu item is re-enabled only when mainData(0, 0) is not "-". Otherwise its state
            ' is left as it was.
            If mainData(0, 0) <> "-" Then
                ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub
    '***********************


End Class
