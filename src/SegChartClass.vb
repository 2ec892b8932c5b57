' 線グラフ描画クラス
''' <summary>
''' Draws into bmp3 through g3 and shows it in the PictureBox; call initialize, then initial_set,
''' before drawing.
''' </summary>
Public Class SegChartClass
    ''' <summary>
    ''' Set by initialize and cleared at the end of initial_set, so initial_set works once per
    ''' initialize, and initialize rebuilds the bitmap only while this is False.
    ''' </summary>
    Private mb_init As Boolean
    Private m_pic As PictureBox
    Private m_bEnable As Boolean  '初期設定完了フラグ
    ''' <summary>
    ''' While False, the next drawLineGraph call only records its point; after that, each call draws
    ''' a segment from prevPoint.
    ''' </summary>
    Private m_bDraw As Boolean    '初回描画前フラグ
    '
    Public pChartKinds As eGraphKinds
    Public prevPoint As defPoint
    Public mXmax, mYmax As Single
    Public mDY As Single
    Public mDTseg(100) As Single
    '
    Public Structure defPoint
        Public m_x, m_y As Single
    End Structure
    '
    Public Enum eGraphKinds
        e設定温度 = &H0
        eプロセス温度 = &H1
        e未定義 = &H2
        eNone = &HA
    End Enum

    Public Sub initialize(ByVal def As PictureBox)
        '描画領域初期設定
        If mb_init = False Then
            Dim XWidth, YWidth As Integer

            m_pic = def
            XWidth = m_pic.Width
            YWidth = m_pic.Height

            ' The bitmap takes the PictureBox size at this moment; a later resize is not followed.
            bmp3 = New Bitmap(XWidth, YWidth)
            g3 = Graphics.FromImage(bmp3)

            mb_init = True
            m_bEnable = False
        End If
    End Sub

    Public Sub initial_set(ByVal marginW As Integer, ByVal marginH As Integer, ByVal Xnotch As Integer, ByVal Ynotch As Integer)
        '初期化完了前なら初期設定を行う
        If mb_init = True Then
            Dim i As Integer
            Dim XWidth, YWidth As Integer
            Dim DXoffset, DYoffset As Single 'X,Y軸オフセット座標
            Dim pen1 As Pen

            XWidth = m_pic.Width
            YWidth = m_pic.Height
            m_bDraw = False

            '描画エリア初期設定
            '1. 描画エリアクリア
            g3.Clear(Color.White)       '初期化

            '2. 座標原点の移動 (左下)
            DXoffset = CSng(XWidth \ marginW)
            ' Integer division, so a margin of zero throws. Example: a 400x300 box with margins 10
            ' and 10 gives DXoffset 40 and DYoffset 270.
            DYoffset = CSng(YWidth - YWidth \ marginH)
            g3.TranslateTransform(DXoffset, DYoffset)

            '3. 最大X-Y座標の計算
            mXmax = XWidth - DXoffset * 2 '左右マージン幅を設定 
            ' Continuing the example, mXmax is 400 - 80 = 320 and mYmax is 270 - 27 = 243, which
            ' leaves a top margin.
            mYmax = DYoffset - CSng(DYoffset \ (marginH * 1)) 'グラフ高さを設定
            '4. Y軸方向を上方向へ反転
            g3.ScaleTransform(1.0!, -1.0!)

            '5. 補助線（格子）の描画
            pen1 = New Pen(Color.Blue)
            pen1.DashStyle = Drawing2D.DashStyle.Dot
            'X軸座標格子
            g3.DrawLine(pen1, -1.0!, 0.0!, -1.0!, mYmax) 'Y軸上側
            g3.DrawLine(pen1, -1.0!, 0.0!, mXmax, 0.0!) 'X軸右側
            g3.DrawLine(pen1, -1.0!, mYmax, mXmax, mYmax) '上側
            g3.DrawLine(pen1, mXmax, 0.0!, mXmax, mYmax) '右側

            'Y軸座標格子
            For i = 0 To Xnotch - 1
                ' With mXmax 320 and Xnotch 4, the lines fall at -1, 79, 159 and 239, one pixel
                ' left like plotted points.
                g3.DrawLine(pen1, Int(mXmax / Xnotch) * i - 1.0!, 0.0!, Int(mXmax / Xnotch) * i - 1.0!, mYmax)
            Next i
            For i = 1 To Ynotch - 1
                ' The edges are already drawn, so only the inner Ynotch - 1 horizontal lines are
                ' added.
                g3.DrawLine(pen1, -1.0!, mYmax / Ynotch * i, mXmax, mYmax / Ynotch * i)
            Next i

            mb_init = False
            pen1.Dispose()
            m_pic.Image = bmp3

            m_bEnable = True
        End If
    End Sub

    ''' <summary>
    ''' Redraws the empty grid from the stored mXmax and mYmax, so initial_set must have run first.
    ''' Graphics.Clear keeps g3's transforms.
    ''' </summary>
    Public Sub reInitial(ByVal Xnotch As Integer, ByVal Ynotch As Integer)
        Dim i As Integer
        Dim pen1 As Pen

        '描画エリア初期設定
        '1. 描画エリアクリア
        Call cls_pic()
        m_bDraw = False

        '5. 補助線（格子）の描画
        pen1 = New Pen(Color.Blue)
        pen1.DashStyle = Drawing2D.DashStyle.Dot
        'X軸座標格子
        g3.DrawLine(pen1, -1.0!, 0.0!, -1.0!, mYmax) 'Y軸上側
        g3.DrawLine(pen1, -1.0!, 0.0!, mXmax, 0.0!) 'X軸右側
        g3.DrawLine(pen1, -1.0!, mYmax, mXmax, mYmax) '上側
        g3.DrawLine(pen1, mXmax, 0.0!, mXmax, mYmax) '右側

        'Y軸座標格子
        For i = 0 To Xnotch - 1
            g3.DrawLine(pen1, Int(mXmax / Xnotch) * i - 1.0!, 0.0!, Int(mXmax / Xnotch) * i - 1.0!, mYmax)
        Next i
        For i = 1 To Ynotch - 1
            g3.DrawLine(pen1, -1.0!, mYmax / Ynotch * i, mXmax, mYmax / Ynotch * i)
        Next i

        pen1.Dispose()
        m_pic.Image = bmp3

    End Sub

    Public Sub drawLineGraph(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color)
        Dim pen1 As Pen

        ' Coordinates are plot units with the origin at bottom-left and Y pointing up, so Y =
        ' mYmax is the top edge.
        If m_bEnable = True Then
            '初回描画フラグを准備完了にする
            If m_bDraw = False Then
                m_bDraw = True
            Else
                '前回描画最終点との線分を描画
                pen1 = New Pen(drawCol)
                Try
                    ' X is truncated and moved one pixel left to match the grid. On failure a
                    ' message is shown, and the point is still recorded below.
                    g3.DrawLine(pen1, Int(prevPoint.m_x) - 1.0!, prevPoint.m_y, Int(X) - 1.0!, Y)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                pen1.Dispose()
            End If

            '前回描画座標に今回の座標セット
            prevPoint.m_x = X
            prevPoint.m_y = Y

            m_pic.Image = bmp3
        End If
    End Sub

    ''' <summary>
    ''' Leaves a plain white area with no grid and restarts the line.
    ''' </summary>
    Public Sub cls_pic()
        '全体クリア
        Call reset_plot()
        g3.Clear(Color.White)
        m_pic.Image = bmp3
    End Sub

    ''' <summary>
    ''' The next drawLineGraph point then starts a new line instead of joining the last one.
    ''' </summary>
    Public Sub reset_plot()
        m_bDraw = False
    End Sub

End Class
