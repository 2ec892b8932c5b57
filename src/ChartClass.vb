Option Explicit On

' 線グラフ描画クラス
''' <summary>
''' Draws the temperature and vacuum traces of the trend and replay windows into bmp2 through g2,
''' in raw picture coordinates (origin top left). All instances share the one bitmap.
''' </summary>
Public Class ChartClass

    Dim mb_init As Boolean  '初期化完チェック用フラグ
    Dim m_pic As PictureBox '使ってるピクチャボックス
    Dim m_bEnable As Boolean 'ピクチャボックス利用フラグ
    Dim m_bDraw(2) As Boolean   '初回描画前フラグ(チャンネル毎)
    Dim m_bDraw2(2) As Boolean

    ''' <summary>
    ''' prevPoint is the stored point for DrawLineGraph and mPoint the one for DrawLineGraph2.
    ''' </summary>
    Public mPoint As EventClass.defPoint
    Public prevPoint As EventClass.defPoint

    Public Enum eGraphKinds
        e設定温度 = 0
        eプロセス温度 = 1
        e真空値 = 2
    End Enum
    Public pChartKinds As eGraphKinds

    Public Sub initialize(ByVal def As PictureBox)
        '描画領域初期設定
        If (mb_init = False) Then
            m_pic = def
            bmp2 = New System.Drawing.Bitmap(m_pic.Width, m_pic.Height)      'ビットマップオブジェクト生成
            g2 = System.Drawing.Graphics.FromImage(bmp2)
            mb_init = True
            m_bEnable = False
        End If
    End Sub

    ''' <summary>
    ''' Draws the grid once after initialize, then clears mb_init so the next initialize makes a
    ''' new bitmap at the picture's present size.
    ''' </summary>
    Public Sub initial_set(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, _
                    ByVal Ynotch As Integer, ByVal CmbTxt As String)
        If (mb_init) Then
            reInitial(ChartLeft, ChartHeight, ChartRight, Col, Xnotch, Ynotch, CmbTxt)
            mb_init = False      '初期化未チェック用フラグをリセット
        End If
    End Sub

    ''' <summary>
    ''' Clears the bitmap and draws the dotted border and grid as EventClass does, without the
    ''' mb_init check; resets the start flags of all traces and enables drawing.
    ''' </summary>
    Public Sub reInitial(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, _
            ByVal Ynotch As Integer, ByVal CmbTxt As String)
        Dim i, n As Integer
        Dim ChartBottom As Integer = m_pic.Height - 13

        For i = 0 To 2
            cls_pic(i)
        Next
        g2.Clear(Color.White)
        Dim P2 As New System.Drawing.Pen(Color.Blue)
        P2.DashStyle = Drawing2D.DashStyle.Dot
        g2.DrawRectangle(P2, ChartLeft, ChartHeight, ChartRight - ChartLeft, ChartBottom - ChartHeight)

        '縦線の数は時間目盛りで決まる
        Select Case CmbTxt
            Case ""
                n = 0
            Case "5"
                n = Xnotch * 2 - 1
            Case "2"
                n = Xnotch * 5 - 1
            Case "1"
                n = If(Xnotch = 0, 9, Xnotch * 10 - 1)
            Case Else
                n = Xnotch - 1
        End Select
        For i = 1 To n
            g2.DrawLine(P2, ChartLeft + Col * i, ChartHeight, ChartLeft + Col * i, ChartBottom)
        Next
        For i = 1 To Ynotch
            g2.DrawLine(P2, ChartRight, ChartHeight + ChartLeft * i, ChartLeft, ChartHeight + ChartLeft * i)
        Next
        P2.Dispose()
        m_pic.Image = bmp2
        m_bEnable = True
    End Sub

    ''' <summary>
    ''' Resets channel i's start flags; the picture keeps what is drawn.
    ''' </summary>
    Public Sub cls_pic(ByVal i As Short)
        m_bDraw(i) = False
        m_bDraw2(i) = False
    End Sub

    ''' <summary>
    ''' The first call after a reset only stores the point; later calls draw a line from the stored
    ''' point to (X, Y) and store (X, Y).
    ''' </summary>
    Public Sub DrawLineGraph(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)
        DrawTrace(prevPoint, m_bDraw, X, Y, drawCol, i)
    End Sub

    ''' <summary>
    ''' Works like DrawLineGraph with its own start flags (m_bDraw2) and stored point (mPoint).
    ''' </summary>
    Public Sub DrawLineGraph2(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)
        DrawTrace(mPoint, m_bDraw2, X, Y, drawCol, i)
    End Sub

    Private Sub DrawTrace(ByRef point As EventClass.defPoint, ByVal bDraw() As Boolean, ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)
        If (m_bEnable) Then
            If (bDraw(i) = False) Then
                bDraw(i) = True
            Else
                '前回描画最終点との線分を描画
                Dim pen As New System.Drawing.Pen(drawCol)
                g2.DrawLine(pen, point.m_x, point.m_y, X, Y)
                pen.Dispose()
            End If
            point.m_x = X
            point.m_y = Y
            m_pic.Image = bmp2
        End If
    End Sub

End Class
