Option Explicit On

Public Class EventClass

    ''' <summary>
    ''' Set by initialize when it builds the bitmap and cleared at the end of initial_set, so it is
    ''' True only between those two calls. initial_set draws nothing while it is False, and
    ''' initialize creates nothing new while it is True.
    ''' </summary>
    Dim mb_init As Boolean  '初期化完チェック用フラグ
    ''' <summary>
    ''' Assigned only inside initialize while mb_init is False. Until the first such call it is
    ''' Nothing, so any method that reads it or sets its Image throws if called before initialize.
    ''' </summary>
    Dim m_pic As PictureBox '使ってるピクチャボックス
    ''' <summary>
    ''' Only DrawLogicLine and DrawLogicLine2 read this flag. initialize sets it False when it
    ''' builds the bitmap, and initial_set or reInitial set it True once the grid is drawn.
    ''' ChartOnPic, RecChartOnPic2 and cls_pic draw or reassign the image without looking at it.
    ''' </summary>
    Dim m_bEnable As Boolean 'ピクチャボックス利用フラグ
    ''' <summary>
    ''' Declared with upper bound 6, so there are 7 elements, indices 0 to 6. A channel index
    ''' outside that range throws IndexOutOfRangeException.
    ''' </summary>
    Dim m_bDraw(6) As Boolean
    ''' <summary>
    ''' Start flags for DrawLogicLine2, kept apart from m_bDraw so the two traces start
    ''' independently. Like m_bDraw it has indices 0 to 6, and reset_plot clears both arrays
    ''' together for the same channel.
    ''' </summary>
    Dim m_bDraw2(6) As Boolean
    ''' <summary>
    ''' A value type holding one stored pen position. Writes such as prevPoint.m_x = X change the
    ''' class field in place, because the field itself is assigned, not a copy of it.
    ''' </summary>
    Structure defPoint
        Dim m_x As Single
        Dim m_y As Single
    End Structure

    ''' <summary>
    ''' mPoint is the stored point for DrawLogicLine2 and prevPoint is the one for DrawLogicLine.
    ''' Each is a single point shared by all channels.
    ''' </summary>
    Public mPoint As defPoint
    Public prevPoint As defPoint
    Public befmDT As Single
    Public befmDY As Single

    ''' <summary>
    ''' Binds the picture box and creates the bitmap and Graphics only once. The bitmap keeps the
    ''' control's size at this call, so later resizing of the control does not resize the drawing
    ''' surface.
    ''' </summary>
    Public Sub initialize(ByVal def As PictureBox)

        Dim w As Integer
        Dim h As Integer

        ' Repeated calls while mb_init is True keep the first picture box and bitmap.
        If (mb_init = False) Then

            ' def is not checked. A Nothing argument throws when Width is read, before mb_init is
            ' set, so the next call to initialize tries again.
            m_pic = def
            w = m_pic.Width
            h = m_pic.Height
            ' A control whose width or height is 0 makes the Bitmap constructor throw
            ' ArgumentException. mb_init then stays False, so initialize can be called again once
            ' the control has a size.
            bmp = New System.Drawing.Bitmap(w, h)      'ビットマップオブジェクト生成
            ' Drawing through a Graphics made by FromImage lands in bmp, not on screen. The
            ' picture box shows it only once bmp is assigned to its Image, which initial_set does.
            g = System.Drawing.Graphics.FromImage(bmp) 'bmpで指定したビットマップオブジェクトで
            '                                          'Graphicsオブジェクトを生成する
            mb_init = True
            ' Drawing stays disabled until the grid is drawn.
            m_bEnable = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the bitmap, draws the dotted border and grid, then enables drawing. It runs only
    ''' after initialize. It clears mb_init on the way out, so a second call does nothing until
    ''' initialize runs again, and that initialize then creates a new bitmap and Graphics.
    ''' </summary>
    Public Sub initial_set(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, _
                    ByVal Ynotch As Integer, ByVal CmbTxt As String)

        Dim i As Integer
        Dim j As Integer
        Dim picHeight As Integer
        Dim ChartBottom As Integer

        ' When mb_init is False, nothing is drawn and m_bEnable keeps its old value. That happens
        ' when initialize never ran, or when an earlier initial_set already cleared the flag.
        If (mb_init) Then

            ' Read from the control now, while bmp keeps the size it had at initialize. If the
            ' control grew since then, ChartBottom can fall below the bitmap and the bottom border
            ' is clipped away.
            picHeight = m_pic.Height
            ' This leaves a 13-pixel bottom margin: a height of 200 gives ChartBottom 187.
            ChartBottom = picHeight - 13
            ' The start flags of both traces are reset here, for all 7 channels.
            For i = 0 To 6
                ' reset_plot clears both m_bDraw and m_bDraw2, so the first point sent to either
                ' trace after the grid is redrawn is only stored.
                reset_plot(i)
            Next

            ' Wipes every earlier grid, trace and chart on the bitmap before the new grid is
            ' drawn.
            g.Clear(Color.White)
            ' A Pen built from a Color alone has width 1. It is disposed once the grid is
            ' finished.
            Dim P2 As New System.Drawing.Pen(Color.Blue)
            ' Every border and grid line uses this dotted blue pen, which sets them apart from the
            ' solid traces and charts drawn later.
            P2.DashStyle = Drawing2D.DashStyle.Dot
            ' ChartHeight is used as the top y of the chart. The four lines form the rectangle
            ' from (ChartLeft, ChartHeight) to (ChartRight, ChartBottom).
            g.DrawLine(P2, ChartLeft, ChartHeight, ChartLeft, ChartBottom)
            g.DrawLine(P2, ChartLeft, ChartBottom, ChartRight, ChartBottom)
            g.DrawLine(P2, ChartRight, ChartBottom, ChartRight, ChartHeight)
            g.DrawLine(P2, ChartRight, ChartHeight, ChartLeft, ChartHeight)

            i = 0
            j = 0
            ' Empty text draws no vertical lines, only the border and the horizontal lines.
            If CmbTxt = "" Then
            ElseIf CmbTxt = "5" Then
                ' Xnotch 4 and Col 20 give 7 lines, at ChartLeft + 20 to ChartLeft + 140. A loop
                ' bound below 1, as with Xnotch 0, draws none.
                For i = 1 To (Xnotch * 2 - 1)
                    ' j is the x offset from ChartLeft. Nothing caps it at ChartRight, so a large
                    ' Col or Xnotch places lines past the right border.
                    j = Col * i
                    g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
                Next
            ElseIf CmbTxt = "2" Then
                ' Xnotch 2 and Col 10 give 9 lines, at +10 to +90.
                For i = 1 To (Xnotch * 5 - 1)
                    j = Col * i
                    g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
                Next
            ElseIf CmbTxt = "1" Then
                ' Unlike the other scales, Xnotch 0 here still draws 9 lines.
                If Xnotch = 0 Then
                    ' Col 10 gives lines at ChartLeft + 10 through ChartLeft + 90.
                    For i = 1 To 9
                        j = Col * i
                        g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)

                    Next
                Else
                    ' Ten lines per Xnotch, less one. Xnotch 3 and Col 10 give 29 lines, at +10
                    ' through +290.
                    For i = 1 To (Xnotch * 10 - 1)
                        j = Col * i
                        g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
                    Next
                End If
            Else
                ' Any other text draws Xnotch - 1 lines. Xnotch 6 and Col 50 give lines at +50 to
                ' +250.
                For i = 1 To (Xnotch - 1)
                    j = Col * i
                    g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
                Next
            End If


            ' Row spacing equals ChartLeft. ChartLeft 30 and ChartHeight 10 give lines at y = 40,
            ' 70, 100, and so on. Ynotch 0 draws none.
            For i = 1 To Ynotch
                ' j is reused here as the y offset below the top edge. Nothing caps it at
                ' ChartBottom, so a large Ynotch draws rows past the bottom border.
                j = ChartLeft * i
                g.DrawLine(P2, ChartRight, ChartHeight + j, ChartLeft, ChartHeight + j)
            Next
            ' To redraw the grid later without calling initialize again, reInitial does the same
            ' drawing and does not test this flag.
            mb_init = False      'イベントハンドル内で初期化が完了してからイベントが実行されるよう
            '                    '初期化未チェック用フラグをリセット
            P2.Dispose()
            m_pic.Image = bmp     '実際にピクチャボックスを表示しているオブジェクトは、
            '                     'ここでピクチャボックスに代入しなければならない。
            '                     'ここではbmpで生成されたビットマップオブジェクトを
            '                     'デフォルトのピクチャボックスに指定している。
            m_bEnable = True
        End If
    End Sub


    ''' <summary>
    ''' Draws the same grid as initial_set but without the mb_init check, so it can be repeated.
    ''' initialize must run first; otherwise m_pic is Nothing and reading its Height throws. Only
    ''' channel 0's start flags, of both kinds, are reset; channels 1 to 6 keep theirs.
    ''' </summary>
    Public Sub reInitial(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, _
            ByVal Ynotch As Integer, ByVal CmbTxt As String)

        Dim i As Integer
        Dim j As Integer
        Dim picHeight As Integer

        ' reInitial neither reads nor writes mb_init. Run between initialize and initial_set, it
        ' leaves initial_set free to run and draw the grid once more.
        picHeight = m_pic.Height
        ' Only channel 0 is reset, through cls_pic. The other channels keep their start flags, so
        ' their next DrawLogicLine call can draw a line from the shared prevPoint when Y matches.
        cls_pic(0)
        m_bDraw(0) = False

        ' This wipes everything on the bitmap, including charts and traces drawn earlier.
        g.Clear(Color.White)
        Dim P2 As New System.Drawing.Pen(Color.Blue)
        ' Same 13-pixel bottom margin as initial_set, again taken from the control's current
        ' height rather than from bmp's.
        Dim ChartBottom As Integer = picHeight - 13
        P2.DashStyle = Drawing2D.DashStyle.Dot
        g.DrawLine(P2, ChartLeft, ChartHeight, ChartLeft, ChartBottom)
        g.DrawLine(P2, ChartLeft, ChartBottom, ChartRight, ChartBottom)
        g.DrawLine(P2, ChartRight, ChartBottom, ChartRight, ChartHeight)
        g.DrawLine(P2, ChartRight, ChartHeight, ChartLeft, ChartHeight)

        i = 0
        j = 0
        ' The scale branches below repeat initial_set line for line. A change to the grid rules
        ' has to be made in both methods, or the two grids will differ.
        If CmbTxt = "" Then
        ElseIf CmbTxt = "5" Then
            ' Xnotch 3 and Col 20 give 5 lines, at ChartLeft + 20 through ChartLeft + 100.
            For i = 1 To (Xnotch * 2 - 1)
                j = Col * i
                g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
            Next
        ElseIf CmbTxt = "2" Then
            For i = 1 To (Xnotch * 5 - 1)
                j = Col * i
                g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
            Next
        ElseIf CmbTxt = "1" Then
            ' As in initial_set, Xnotch 0 on this scale still gives 9 lines.
            If Xnotch = 0 Then
                For i = 1 To 9
                    j = Col * i
                    g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)

                Next
            Else
                For i = 1 To (Xnotch * 10 - 1)
                    j = Col * i
                    g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
                Next
            End If
        Else
            ' An Xnotch of 1 or less draws no vertical lines here.
            For i = 1 To (Xnotch - 1)
                j = Col * i
                g.DrawLine(P2, ChartLeft + j, ChartHeight, ChartLeft + j, ChartBottom)
            Next
        End If


        ' ChartLeft again sets the row spacing. ChartLeft 25 and Ynotch 3 give rows at ChartHeight
        ' + 25, + 50 and + 75.
        For i = 1 To Ynotch
            j = ChartLeft * i
            g.DrawLine(P2, ChartRight, ChartHeight + j, ChartLeft, ChartHeight + j)
        Next
        P2.Dispose()
        m_pic.Image = bmp     '実際にピクチャボックスを表示しているオブジェクトは、
        '                     'ここでピクチャボックスに代入しなければならない。
        '                     'ここではbmpで生成されたビットマップオブジェクトを
        '                     'デフォルトのピクチャボックスに指定している。
        m_bEnable = True
    End Sub


    ''' <summary>
    ''' Adds one point to the logic trace of channel i (0 to 6). The first call after a reset only
    ''' stores the point. Later calls draw from the stored point only when Y is unchanged, so only
    ''' horizontal runs appear and each level change leaves a gap. Example: (10,50) stores, (20,50)
    ''' draws 10-20, (30,80) draws nothing, (40,80) draws 30-40 at y=80.
    ''' </summary>
    Public Sub DrawLogicLine(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)

        Dim pen As System.Drawing.Pen

        ' Does nothing until initial_set or reInitial has drawn the grid.
        If (m_bEnable) Then
            ' A new pen in the caller's colour and width 1 is made on each call and disposed at
            ' the end.
            pen = New System.Drawing.Pen(drawCol)

            ' An i outside 0 to 6 throws IndexOutOfRangeException here, before anything is drawn
            ' or stored.
            If (m_bDraw(i) = False) Then
                ' The first point of a channel draws nothing and only falls through to be stored
                ' below.
                m_bDraw(i) = True
            Else
                ' The point is still stored below even when Y differs, so the new level starts at
                ' this X.
                If prevPoint.m_y <> Y Then
                    '無し
                Else
                    ' The test above is exact Single equality. A Y that differs from the stored
                    ' one only by rounding counts as a level change and leaves a gap instead of a
                    ' line.
                    g.DrawLine(pen, prevPoint.m_x, prevPoint.m_y, X, Y)
                End If

            End If

            ' prevPoint is one point shared by all channels. If calls for different channels
            ' interleave, a line can join one channel's last point to another's when their Y
            ' values match.
            prevPoint.m_x = X
            prevPoint.m_y = Y
            ' bmp is assigned to the picture box on every call, whether or not a line was drawn.
            m_pic.Image = bmp
            pen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Works like DrawLogicLine but has its own start flags (m_bDraw2) and stored point (mPoint),
    ''' so the two traces do not affect each other.
    ''' </summary>
    Public Sub DrawLogicLine2(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)

        Dim pen As System.Drawing.Pen

        ' Gated by the same m_bEnable flag as DrawLogicLine, so both traces begin working once the
        ' grid is drawn.
        If (m_bEnable) Then
            pen = New System.Drawing.Pen(drawCol)

            ' Uses m_bDraw2, which reset_plot clears together with m_bDraw.
            If (m_bDraw2(i) = False) Then
                m_bDraw2(i) = True
            Else
                If mPoint.m_y <> Y Then
                    '無し
                Else
                    ' Example: with mPoint at (10,50), a call with (25,50) draws from x 10 to 25
                    ' at y 50. A call with (25,60) instead draws nothing and stores (25,60).
                    g.DrawLine(pen, mPoint.m_x, mPoint.m_y, X, Y)
                End If

            End If

            ' mPoint is shared by all channels, as prevPoint is for DrawLogicLine. Interleaved
            ' calls for different channels can therefore join their points when the Y values
            ' match.
            mPoint.m_x = X
            mPoint.m_y = Y
            m_pic.Image = bmp
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws one segment of the programmed on/off chart. Every x is an offset from iii, and the
    ''' segment ends at iii + t. n and f are the two y levels. ong and ofg are switch points within
    ''' the segment, and a and b are further switch points compared against them. onflg and offlg
    ''' are ByRef and carry the state from one call to the next, so calls for one channel must come
    ''' in order of j. CSng(100 * k) is the 100% end point. It is compared for exact equality, so
    ''' callers must pass a value computed the same way: k = 2 gives 200.
    ''' </summary>
    Public Sub ChartOnPic(ByVal j As Integer, ByVal iii As Long, ByVal ong As Single, ByVal ofg As Single, ByVal n As Integer, ByVal f As Integer, _
                    ByVal t As Double, ByVal a As Double, ByVal b As Double, ByRef onflg As Boolean, _
                    ByRef offlg As Boolean, ByVal k As Double)

        ' Programmed segments use DarkCyan at width 1 and RecChartOnPic2 uses red, so both can be
        ' drawn over the same chart and told apart.
        Dim P5 As New System.Drawing.Pen(Color.DarkCyan, 1)
        ' Solid is already the default style of a new Pen.
        P5.DashStyle = Drawing2D.DashStyle.Solid
        ' j = 0 starts a new trace. Every branch here sets exactly one of onflg or offlg but never
        ' clears the other, so both must come in False. Later calls pick their outer branch only
        ' from these two flags.
        If j = 0 Then
            ' On the first segment an ong of 0 means the trace starts at n. How long it stays
            ' there depends on ofg.
            If ong = 0 Then
                ' An ofg equal to t keeps n for the whole segment but sets offlg, so the next
                ' segment starts from the off branch.
                If ofg = t Then
                    '点灯時間0でずーっと点灯が指示された場合
                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    offlg = True
                ElseIf ofg = ong Then
                    'スタートした時(i=0)にオフ指示があった場合
                    g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                    ' With ofg equal to ong, both 0, the whole segment is drawn at f.
                    offlg = True
                ElseIf ofg = CSng(100 * k) Then
                    '100%を最終ポイントとする場合、オフの時間は無い
                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    ' Example: k = 2, ofg = 200 and t = 100 draw n from iii to iii + 100 and leave
                    ' onflg set.
                    onflg = True
                Else
                    '通常のぱたーん（点灯時間０）
                    g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                    g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                    offlg = True
                End If
            ElseIf ong = t Then '最初に点灯を指示された場合
                ' With ong equal to t, both inner branches draw the whole segment at f. ofg only
                ' decides which flag is set for the next call.
                If ofg = t Then
                    g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    offlg = True
                Else
                    g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    onflg = True
                End If

            ElseIf ong < ofg Then
                '通常のぱたーん（点灯時間あり）
                If ofg = t Then
                    ' Example: ong = 40 and ofg = t = 100 give f from iii to iii + 40 and n up to
                    ' iii + 100. offlg is set although the segment ends at n.
                    g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    offlg = True
                ElseIf ofg = CSng(100 * k) Then
                    ' Same drawing as the ofg = t case, but onflg is set, so the next call
                    ' continues from the on branch.
                    g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    onflg = True
                Else
                    ' Example: ong = 20, ofg = 60, t = 100 and k = 1 give f 0 to 20, n 20 to 60
                    ' and f 60 to 100, all offset by iii, ending off.
                    g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                    g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                    g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                    offlg = True
                End If
            Else

                ' Here ong lies past ofg, so ofg is not used. An ong of 100 * k keeps the whole
                ' segment at f.
                If ong = CSng(100 * k) Then
                    g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    offlg = True
                Else
                    ' Example: ong = 70, ofg = 30, t = 100 and k = 1 give f 0 to 70 and n 70 to
                    ' 100, and set onflg.
                    g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    onflg = True
                End If
            End If
        Else
            ' With j other than 0 and neither flag set, nothing is drawn and both flags stay
            ' False. A trace that never had a j = 0 call stays blank.
            If onflg = True Then
                ' From the on state, ong is tested in this order: 0, then 100 * k, then at least a
                ' with a positive, then t, then below a, then inside 0 to t. An ong matching none
                ' of these draws nothing and leaves the flags as they are.
                If ong = 0 Then
                    '点灯時間がゼロで１発目がオンならば
                    If ofg = 0 Then
                        ' An ofg of 0 switches off at the very start: the whole segment is at f
                        ' and the state becomes off.
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    ElseIf ofg > 0 And ofg < CSng(100 * k) Then
                        ' Example: k = 2, ofg = 30 and t = 100 give n 0 to 30 and f 30 to 100,
                        ' offset by iii, and the state becomes off.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    ElseIf ofg = t Then
                        ' Reached only when ofg equals t and t is negative or at least CSng(100 *
                        ' k). Any t between 0 and that bound is taken by the test above.
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        offlg = True
                        onflg = False
                    ElseIf ofg = CSng(100 * k) Then
                        ' An ofg at 100 * k keeps the whole segment at n and leaves the flags as
                        ' they are, so the next call also starts from the on state.
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                    Else
                        ' Any other ofg (negative, or above CSng(100 * k), and not t) is drawn
                        ' like the middle range: n up to ofg, then f.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    End If
                ElseIf ong = CSng(100 * k) Then
                    ' With ong at 100 * k, the tests below use b and ofg to find where the on run
                    ' ends.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    ElseIf b <= ofg And b > 0 Then
                        ' Example: b = 20, ofg = 50 and t = 100 give n 0 to 20 and f 20 to 100.
                        ' The switch is taken at b, not at ofg.
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                        g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    ElseIf ofg = t Then
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        offlg = True
                        onflg = False
                    ElseIf b > ofg Then
                        ' Here b lies past ofg, so the switch is taken at ofg instead.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    ElseIf ofg = CSng(100 * k) Then
                        ' If b is not positive, the whole segment stays at n and onflg stays set.
                        If b > 0 Then
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        Else
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        End If

                    Else
                        ' Reached only with b at most 0, since every positive b is taken by one of
                        ' the two b tests above. The switch is then at ofg.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    End If

                ElseIf ong >= a And a > 0 Then
                    ' The on state is kept after this: f up to a, then n from a to t, with neither
                    ' flag changed. Example: a = 30 and t = 100 give f 0 to 30 and n 30 to 100.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                        g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                    ElseIf b <= ofg And b > 0 Then
                        ' The nested tests check that the switch points are in ascending order, so
                        ' each DrawLine runs left to right. Example: b=10, a=20, ofg=30, ong=40,
                        ' t=50 draws n 0-10, f 10-20, n 20-30, f 30-40, n 40-50, all offset by
                        ' iii.
                        If b <= a And a <= ofg And ofg <= ong Then
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        ElseIf a <= b And b <= ong And ong <= ofg Then
                            ' Here a comes before b and is not drawn. Example: a = 10, b = 20, ong
                            ' = 30, ofg = 40 and t = 50 give n 0 to 20, f 20 to 30, n 30 to 40 and
                            ' f 40 to 50, ending off.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ong <= b Then
                            ' Only b is used: n up to b, then f to the end, and the state becomes
                            ' off.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ofg <= a Then
                            ' Draws n up to b, f from b to a, then n from a to t. The flags stay
                            ' on.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        Else
                            ' Orderings that match none of the cases above draw nothing for this
                            ' segment and keep the on state.
                            onflg = True
                        End If
                    ElseIf ofg = t Then
                        ' An ofg equal to t keeps n for the whole segment and then switches the
                        ' state to off.
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        offlg = True
                        onflg = False
                    ElseIf b > ofg Then
                        If ofg <= a And a <= b And b <= ong Then
                            ' Example: ofg = 10, a = 20, b = 30, ong = 40 and t = 50 give n, f, n,
                            ' f, n with those values as edges. The segment ends at n with the
                            ' flags unchanged.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        ElseIf a <= ofg And ofg <= ong And ong <= b Then
                            ' Example: a = 10, ofg = 20, ong = 30, b = 40 and t = 50 give n 0 to
                            ' 20, f 20 to 30, n 30 to 40 and f 40 to 50. a is not drawn and the
                            ' state becomes off.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ong <= ofg Then
                            ' With ong at or before ofg, only ofg is used: n up to ofg, then f,
                            ' ending off.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf b <= a Then
                            ' Draws n up to ofg, f from ofg to a, then n from a. The state stays
                            ' on.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        Else
                            onflg = True
                        End If
                    Else
                        ' This Else is reached only with b at most 0 and ofg at least b, because
                        ' any positive b is taken by one of the two b tests above.
                        If a > ofg Then
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        ElseIf ofg > a And ofg < CSng(100 * k) Then
                            If ong > ofg Then
                                ' Example: b = 0, a = 10, ofg = 30, ong = 60, t = 100 and k = 1
                                ' give n 0 to 30, f 30 to 60 and n 60 to 100, staying on.
                                g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf ofg > ong Then
                                ' With ong before ofg, only ofg matters: n up to ofg, then f,
                                ' ending off.
                                g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                                offlg = True
                                onflg = False
                            Else
                                ' Here ong equals ofg, so nothing is drawn and the on state is
                                ' kept.
                                onflg = True
                            End If
                        ElseIf ofg = CSng(100 * k) Then
                            If a > 0 And b > 0 Then
                                If b < ong Then
                                    g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                    g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                    g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                ElseIf b > ong Then
                                    ' A b equal to ong matches neither test and draws nothing.
                                    g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                                End If
                            ElseIf b > 0 Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                                offlg = True
                                onflg = False
                            Else
                                ' A b of 0 or below keeps the whole segment at n, with the state
                                ' on.
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        Else
                            ' An ofg equal to a (and not 100 * k) draws nothing and keeps the on
                            ' state.
                            onflg = True
                        End If
                    End If
                ElseIf ong = t Then
                    ' The whole segment is drawn at f, yet onflg stays set, so the next call again
                    ' starts from the on branch.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    ElseIf b <= ofg And b > 0 Then
                        ' With ofg equal to t the state switches to off. Otherwise the same two
                        ' lines are drawn and the state stays on.
                        If ofg = t Then
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        Else
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                        End If
                    ElseIf ofg = t Then
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        onflg = False
                        offlg = True
                    ElseIf ofg = CSng(100 * k) Then
                        ' No b > ofg test comes before this case, so positive values of b can
                        ' reach it.
                        If a > 0 And b > 0 Then
                            If b < ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf b > ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        ElseIf b > 0 Then
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                        Else
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        End If
                    Else
                        ' Any remaining ofg gives n up to ofg, then f to the end, with the flags
                        ' unchanged.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                    End If
                ElseIf ong < a Then
                    ' Draws f up to ong, then n. The flags are unchanged.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    ElseIf b <= ofg And b > 0 Then
                        If b <= ong And ong <= ofg And ofg <= a Then
                            ' Example: b = 10, ong = 20, ofg = 30, a = 40, t = 50 and k = 1 give
                            ' n, f, n, f, n with those values as edges, ending on.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        ElseIf ong <= b And ofg <= a Then
                            ' Here ofg is not drawn: n to b, f from b to a, then n from a to t.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        ElseIf a <= b Then
                            ' a is at or before b, so only b is drawn: n up to b, then f, and the
                            ' state becomes off.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ofg <= ong Then
                            ' Draws n up to b, f from b to ong, then n. ofg and a are not drawn.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        Else
                            onflg = True
                        End If
                    ElseIf ofg = t Then
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        offlg = True
                        onflg = False
                    ElseIf b > ofg Then
                        If ofg <= ong And ong <= b And b <= a Then
                            ' Example: ofg = 10, ong = 20, b = 30, a = 40 and t = 50 give n 0 to
                            ' 10, f 10 to 20, n 20 to 30, f 30 to 40 and n 40 to 50, ending on.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        ElseIf ong <= ofg And ofg <= a And a <= b Then
                            ' ong lies before ofg and is not drawn. The trace goes n, f, n, f with
                            ' edges at ofg, a and b, ending off.
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ong <= ofg Then
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf b <= a Then
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        Else
                            onflg = True
                        End If
                    ElseIf ong > ofg Then
                        ' Reached only with b at most 0, since positive b values are taken by the
                        ' b tests before it. ofg lies before ong, so the trace goes n, f, n.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    ElseIf ofg > ong And ofg < CSng(100 * k) Then
                        ' ofg lies past ong here. With a past ofg the segment ends back at n; with
                        ' ofg past a it ends off; ofg equal to a draws nothing.
                        If a > ofg Then
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        ElseIf ofg > a Then
                            g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        Else
                            onflg = True
                        End If
                    ElseIf ofg = CSng(100 * k) Then
                        If a > 0 And b > 0 Then
                            If b < ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf b > ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        ElseIf b > 0 Then
                            If b < ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf b > ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        Else
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        End If
                    Else
                        ' Reached only when ong equals ofg and is not 100 * k; nothing is drawn.
                        onflg = True
                    End If
                ElseIf ong > 0 And ong < t Then
                    ' This branch is reached only with a at most 0, because any positive a sends
                    ' ong into the ong >= a or the ong < a branch before it.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    ElseIf b < ofg And b > 0 Then
                        ' When b comes before ofg and ong comes before b, the trace goes n to b
                        ' and then f, ending off. ong is not drawn.
                        If ong < b Then
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        ElseIf ofg = t Then
                            ' Example: a = 0, b = 10, ong = 30 and ofg = t = 100 give n 0 to 10, f
                            ' 10 to 30 and n 30 to 100, yet the state becomes off.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            offlg = True
                            onflg = False
                        ElseIf ong < ofg And ofg < CSng(100 * k) Then
                            ' Example: a = 0, b = 10, ong = 30, ofg = 70, t = 100 and k = 1 give n
                            ' 0 to 10, f 10 to 30, n 30 to 70 and f 70 to 100, ending off.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            offlg = True
                            onflg = False
                        Else
                            ' This covers the remaining orders, with ofg at or before ong or at
                            ' least CSng(100 * k). It draws n to b, f to ong, then n to the end,
                            ' with the flags unchanged.
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        End If
                    ElseIf ofg = t Then
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        offlg = True
                        onflg = False
                    ElseIf ong > ofg Then
                        ' Example: a = 0, b = 0, ofg = 20, ong = 60 and t = 100 give n 0 to 20, f
                        ' 20 to 60 and n 60 to 100, staying on.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    ElseIf ofg = CSng(100 * k) Then
                        If a > 0 And b > 0 Then
                            If b < ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf b > ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        ElseIf b > 0 Then
                            If b < ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf b > ong Then
                                g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                            End If
                        Else
                            g.DrawLine(P5, iii, CSng(n), iii + CSng(t), CSng(n))
                        End If

                    Else
                        ' Any remaining ofg gives n up to ofg, then f to the end, and the state
                        ' becomes off.
                        g.DrawLine(P5, iii, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        offlg = True
                        onflg = False
                    End If
                End If

            ElseIf offlg = True Then
                ' From the off state, an ong of 0 puts the on command at the segment start. Of the
                ' cases below, only ofg = 100 * k switches the state to on.
                If ong = 0 Then
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    ElseIf ofg = CSng(100 * k) Then
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        onflg = True
                        offlg = False
                    ElseIf b <= ofg And b > 0 Then
                        ' Example: b = 20, ofg = 50, t = 100 and k = 1 give n 0 to 20 and f 20 to
                        ' 100, with the state staying off.
                        g.DrawLine(P5, iii, CSng(n), iii + CSng(b), CSng(n))
                        g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                    ElseIf ofg = t Then
                        ' Draws the whole segment at n but leaves offlg set, so the next call
                        ' again starts from the off branch.
                        g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                    Else
                        ' Example: b = 0, ofg = 40 and t = 100 give n 0 to 40 and f 40 to 100,
                        ' offset by iii.
                        g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                        g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                    End If
                ElseIf ong >= a And a > 0 Then
                    ' Example: a = 30 and t = 100 give f 0 to 30 and n 30 to 100, and the state
                    ' switches to on.
                    If ofg = 0 Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                        g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        onflg = True
                        offlg = False
                    ElseIf ofg = CSng(100 * k) Then
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                        g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                        onflg = True
                        offlg = False
                    ElseIf b <= ofg And b > 0 Then
                        If a <= b And b <= ong And ong <= ofg Then
                            ' Example: k = 1, a = 10, b = 20, ong = 30, ofg = 40 and t = 50 give
                            ' f, n, f, n, f with those values as edges, ending off with the flags
                            ' unchanged.
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        ElseIf b <= a And a <= ofg And ofg <= ong Then
                            ' b lies before a and is not drawn. The trace goes f, n, f, n with
                            ' edges at a, ofg and ong, ending on.
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf ong <= b Then
                            ' Draws f to a, n from a to b, then f to the end. The state stays off.
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                        ElseIf ofg <= a Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        Else
                            ' No line is drawn for orderings that fit none of the four cases, and
                            ' offlg stays set.
                            offlg = True
                        End If
                    ElseIf ofg = t Then
                        ' Draws f to a, then n to the end, while the flags stay at off.
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                        g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                    ElseIf b > ofg Then
                        If ofg <= a And a <= b And b <= ong Then
                            ' Example: k = 1, ofg = 10, a = 20, b = 30, ong = 40 and t = 50 give f
                            ' 0 to 20, n 20 to 30, f 30 to 40 and n 40 to 50, and switch on. ofg
                            ' is not drawn.
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf a <= ofg And ofg <= ong And ong <= b Then
                            ' Draws five parts, f, n, f, n, f, with edges at a, ofg, ong and b,
                            ' ending off.
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(b), CSng(n))
                            g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                        ElseIf ong <= ofg Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        ElseIf b <= a Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        Else
                            offlg = True
                        End If
                    Else
                        ' Reached only with b at most 0 and ofg at least b, since positive b
                        ' values are taken by the b tests above.
                        If a > ofg Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                            g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf ong > b Then
                            ' With ong past ofg the segment ends on. With ofg past ong it ends off
                            ' after f, n, f. Equal values draw nothing.
                            If ong > ofg Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            ElseIf ofg > ong Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            Else
                                offlg = True
                            End If
                        Else
                            offlg = True
                        End If
                    End If
                Else
                    ' ong is tested in this order: t, below a, inside (0, t), then 100 * k. Any
                    ' other ong draws nothing and leaves offlg set.
                    If ong = t Then
                        ' With ong equal to t, every case below draws only at f and ends at t. ofg
                        ' and b decide whether the state switches to on.
                        If ofg = 0 Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                            onflg = True
                            offlg = False
                        ElseIf ofg = CSng(100 * k) Then
                            g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                            onflg = True
                            offlg = False
                        ElseIf b <= ofg And b >= 0 Then
                            If ofg = t Then
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            Else
                                g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                                onflg = True
                                offlg = False
                            End If

                        Else
                            ' Both branches draw the whole segment at f. Only an ofg other than t
                            ' switches the state to on.
                            If ofg = t Then
                                g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                            Else
                                g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                                onflg = True
                                offlg = False
                            End If
                        End If
                    ElseIf ong < a Then
                        If ofg = 0 Then
                            ' Draws f up to ong, then n to the end, and the state switches to on.
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf b <= ofg And b > 0 Then
                            If b <= ong And ong <= ofg And ofg <= a Then
                                ' Example: k = 1, b = 10, ong = 20, ofg = 30, a = 40 and t = 50
                                ' give f 0 to 20, n 20 to 30, f 30 to 40 and n 40 to 50, and
                                ' switch on. b is not drawn.
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            ElseIf ong <= b And ofg <= a Then
                                ' Example: k = 1, ong = 10, b = 20, ofg = 25, a = 40 and t = 50
                                ' give f 0 to 10, n 10 to 20, f 20 to 40 and n 40 to 50, ending
                                ' on.
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            ElseIf a <= b Then
                                ' With a at or before b, the trace goes f to a, n from a to b,
                                ' then f to the end. ong and ofg are not drawn, and the state
                                ' stays off.
                                g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            ElseIf ofg <= ong Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            Else
                                offlg = True
                            End If
                        ElseIf ofg = t Then
                            ' Draws f to ong, then n to the end, while the flags stay at off.
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        ElseIf b > ofg Then
                            If ofg <= ong And ong <= b And b <= a Then
                                ' Example: ofg = 10, ong = 20, b = 30, a = 40 and t = 50 give f 0
                                ' to 20, n 20 to 30, f 30 to 40 and n 40 to 50, and switch on.
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            ElseIf ong <= ofg And ofg <= a And a <= b Then
                                ' Draws five parts, f, n, f, n, f, with edges at ong, ofg, a and
                                ' b, ending off.
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(b), CSng(n))
                                g.DrawLine(P5, iii + CSng(b), CSng(f), iii + CSng(t), CSng(f))
                            ElseIf ong <= ofg Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            ElseIf b <= a Then
                                g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                                g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            Else
                                offlg = True
                            End If
                        Else
                            ' Reached only with b at most 0 and ofg at least b, since positive b
                            ' values are taken by the b tests above.
                            If ong > ofg Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            ElseIf ofg > ong And ofg < CSng(100 * k) Then
                                If a > ofg Then
                                    g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                                    g.DrawLine(P5, iii + CSng(a), CSng(n), iii + CSng(t), CSng(n))
                                    onflg = True
                                    offlg = False
                                ElseIf ofg > a Then
                                    ' With ofg past a, the trace goes f to a, n from a to ofg,
                                    ' then f, staying off. ong is not drawn.
                                    g.DrawLine(P5, iii, CSng(f), iii + CSng(a), CSng(f))
                                    g.DrawLine(P5, iii + CSng(a), CSng(n), iii + ofg, CSng(n))
                                    g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                                Else
                                    offlg = True
                                End If
                            ElseIf ofg = CSng(100 * k) Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            Else
                                ' Reached when ofg equals ong or lies above CSng(100 * k). Nothing
                                ' is drawn.
                                offlg = True
                            End If
                        End If
                    ElseIf ong > 0 And ong < t Then
                        ' This branch is reached only with a at most 0, because any positive a
                        ' sends ong into one of the a branches above. b is not drawn in any case
                        ' here.
                        If ofg = 0 Then
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf b < ofg And b > 0 Then
                            If ofg = t Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            ElseIf ong < ofg Then
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                                g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                            Else
                                g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                                g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                                onflg = True
                                offlg = False
                            End If
                        ElseIf ofg = t Then
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                        ElseIf ong > ofg Then
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        ElseIf ofg = CSng(100 * k) Then
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + CSng(t), CSng(n))
                            onflg = True
                            offlg = False
                        Else
                            ' An ofg past ong, and not t or 100 * k, gives the same f, n, f
                            ' pattern as above, staying off.
                            g.DrawLine(P5, iii, CSng(f), iii + ong, CSng(f))
                            g.DrawLine(P5, iii + ong, CSng(n), iii + ofg, CSng(n))
                            g.DrawLine(P5, iii + ofg, CSng(f), iii + CSng(t), CSng(f))
                        End If
                    ElseIf ong = CSng(100 * k) Then
                        ' The whole segment stays at f and the flags are left at off.
                        g.DrawLine(P5, iii, CSng(f), iii + CSng(t), CSng(f))
                    End If
                End If
            End If
        End If
        ' Runs at the end of every call, even one that drew nothing. m_pic is Nothing until
        ' initialize runs, so this line needs initialize first.
        m_pic.Image = bmp
        P5.Dispose()

    End Sub


    ''' <summary>
    ''' Draws one recorded span in red, shifted 30 to the right of iii. Only one line is drawn per
    ''' call. Normally it is ong wide at level n; only when ong is exactly 0 is it cof wide at level
    ''' f, and cof is not used otherwise. Example: iii=100, ong=40 draws at n from 130 to 170.
    ''' </summary>
    Public Sub RecChartOnPic2(ByVal j As Integer, ByVal iii As Single, ByVal ong As Single, ByVal cof As Single, ByVal n As Integer, ByVal f As Integer)

        Dim P5 As New System.Drawing.Pen(Color.Red, 1)
        P5.DashStyle = Drawing2D.DashStyle.Solid
        Dim Min As Integer
        Min = 0
        Dim dalay As Integer
        ' Every recorded span is shifted by this much relative to the programmed chart drawn from
        ' the same iii.
        dalay = 30
        ' Min is 0, so only an exact zero takes the off-only branch.
        If ong = Min Then
            'OnTimeがゼロＯｆｆタイムのみ
            g.DrawLine(P5, iii + dalay, CSng(f), iii + dalay + cof, CSng(f))

        Else
            '通常の点灯消灯
            g.DrawLine(P5, iii + dalay, CSng(n), iii + dalay + ong, CSng(n))
        End If
        ' Like ChartOnPic, this does not check m_bEnable. It draws on the bitmap as soon as
        ' initialize has run, even before any grid is drawn.
        m_pic.Image = bmp
        P5.Dispose()

    End Sub


    ''' <summary>
    ''' Resets only the start flags of channel i. The bitmap is not cleared, so earlier lines stay
    ''' until reInitial or initial_set.
    ''' </summary>
    Public Sub cls_pic(ByVal i As Short)
        ' reset_plot clears both m_bDraw(i) and m_bDraw2(i). An i outside 0 to 6 throws there,
        ' before the Image assignment.
        reset_plot(i)

        ' Reassigns the same bmp without drawing anything. m_pic must already have been set by
        ' initialize.
        m_pic.Image = bmp

    End Sub
    ''' <summary>
    ''' Clears both start flags of channel i, so the next DrawLogicLine or DrawLogicLine2 call for
    ''' it only stores a point. i must be 0 to 6.
    ''' </summary>
    Public Sub reset_plot(ByVal i As Short)

        ' Nothing here reads m_bEnable or mb_init, so the flags can be reset at any time, even
        ' before initialize.
        m_bDraw(i) = False
        m_bDraw2(i) = False
    End Sub

End Class
