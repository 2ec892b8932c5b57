' Drives a segment-program graph window. It maps the designer's twenty panel columns and five
' label rows into arrays, pages through segment entries 0 to 99 in pages of 5, 10 or 20, and draws
' a reference line on the first of three TempSegGraph pictures. Load records the panel geometry.
' The layout handlers (seg_5, seg_10, seg_20 and the Next/Back buttons) resize and move panels,
' refill labels from gTIM, PID_CLAS, SS_DEG and BUZ_DEG at offset mPageStr, and in most cases call
' cumu_data, which leads to init_chart for the scales and setRefLineGraph for the redraw. Scale
' edits only set flags and start the host form's Timer1, and the form swaps the host window's
' menus while it is active.
Imports System.ComponentModel

Partial Public Class FmSegGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the control arrays, records the designer geometry, selects the twenty-column layout,
    ''' loads common data unless it is already loaded, and shows entries 0 to 19 in the labels.
    ''' </summary>
    Private Sub FmSegGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' FileSystem.Reset closes every file opened through the Visual Basic FileOpen functions,
        ' so the window starts with none of those handles open.
        FileSystem.Reset()

        ' ReDim (20) gives 21 elements, 0 to 20. The assignments and loops in this file use 0 to
        ' 19, one per panel column.
        ReDim pPanel(20)
        ReDim panelLocation(20)
        ReDim panelWidth(20)
        ReDim pLabSeg(20)
        ReDim pLabTIM(20)
        ReDim pLabPID(20)
        ReDim pLabSS(20)
        ReDim pLabBUZ(20)
        ' Index i means column i in every array. Each later loop relies on pPanel(i), pLabSeg(i),
        ' pLabTIM(i), pLabPID(i), pLabSS(i) and pLabBUZ(i) sitting in the same column.
        pPanel(0) = Panel1
        pPanel(1) = Panel2
        pPanel(2) = Panel3
        pPanel(3) = Panel4
        pPanel(4) = Panel5
        pPanel(5) = Panel6
        pPanel(6) = Panel7
        pPanel(7) = Panel8
        pPanel(8) = Panel9
        pPanel(9) = Panel10
        pPanel(10) = Panel11
        pPanel(11) = Panel12
        pPanel(12) = Panel13
        pPanel(13) = Panel14
        pPanel(14) = Panel15
        pPanel(15) = Panel16
        pPanel(16) = Panel17
        pPanel(17) = Panel18
        pPanel(18) = Panel19
        pPanel(19) = Panel20

        pLabSeg(0) = LabSeg0
        pLabSeg(1) = LabSeg1
        pLabSeg(2) = LabSeg2
        pLabSeg(3) = LabSeg3
        pLabSeg(4) = LabSeg4
        pLabSeg(5) = LabSeg5
        pLabSeg(6) = LabSeg6
        pLabSeg(7) = LabSeg7
        pLabSeg(8) = LabSeg8
        pLabSeg(9) = LabSeg9
        pLabSeg(10) = LabSeg10
        pLabSeg(11) = LabSeg11
        pLabSeg(12) = LabSeg12
        pLabSeg(13) = LabSeg13
        pLabSeg(14) = LabSeg14
        pLabSeg(15) = LabSeg15
        pLabSeg(16) = LabSeg16
        pLabSeg(17) = LabSeg17
        pLabSeg(18) = LabSeg18
        pLabSeg(19) = LabSeg19

        pLabTIM(0) = LabTIM0
        pLabTIM(1) = LabTIM1
        pLabTIM(2) = LabTIM2
        pLabTIM(3) = LabTIM3
        pLabTIM(4) = LabTIM4
        pLabTIM(5) = LabTIM5
        pLabTIM(6) = LabTIM6
        pLabTIM(7) = LabTIM7
        pLabTIM(8) = LabTIM8
        pLabTIM(9) = LabTIM9
        pLabTIM(10) = LabTIM10
        pLabTIM(11) = LabTIM11
        pLabTIM(12) = LabTIM12
        pLabTIM(13) = LabTIM13
        pLabTIM(14) = LabTIM14
        pLabTIM(15) = LabTIM15
        pLabTIM(16) = LabTIM16
        pLabTIM(17) = LabTIM17
        pLabTIM(18) = LabTIM18
        pLabTIM(19) = LabTIM19

        pLabPID(0) = LabPID0
        pLabPID(1) = LabPID1
        pLabPID(2) = LabPID2
        pLabPID(3) = LabPID3
        pLabPID(4) = LabPID4
        pLabPID(5) = LabPID5
        pLabPID(6) = LabPID6
        pLabPID(7) = LabPID7
        pLabPID(8) = LabPID8
        pLabPID(9) = LabPID9
        pLabPID(10) = LabPID10
        pLabPID(11) = LabPID11
        pLabPID(12) = LabPID12
        pLabPID(13) = LabPID13
        pLabPID(14) = LabPID14
        pLabPID(15) = LabPID15
        pLabPID(16) = LabPID16
        pLabPID(17) = LabPID17
        pLabPID(18) = LabPID18
        pLabPID(19) = LabPID19

        pLabSS(0) = LabSS0
        pLabSS(1) = LabSS1
        pLabSS(2) = LabSS2
        pLabSS(3) = LabSS3
        pLabSS(4) = LabSS4
        pLabSS(5) = LabSS5
        pLabSS(6) = LabSS6
        pLabSS(7) = LabSS7
        pLabSS(8) = LabSS8
        pLabSS(9) = LabSS9
        pLabSS(10) = LabSS10
        pLabSS(11) = LabSS11
        pLabSS(12) = LabSS12
        pLabSS(13) = LabSS13
        pLabSS(14) = LabSS14
        pLabSS(15) = LabSS15
        pLabSS(16) = LabSS16
        pLabSS(17) = LabSS17
        pLabSS(18) = LabSS18
        pLabSS(19) = LabSS19

        pLabBUZ(0) = LabBUZ0
        pLabBUZ(1) = LabBUZ1
        pLabBUZ(2) = LabBUZ2
        pLabBUZ(3) = LabBUZ3
        pLabBUZ(4) = LabBUZ4
        pLabBUZ(5) = LabBUZ5
        pLabBUZ(6) = LabBUZ6
        pLabBUZ(7) = LabBUZ7
        pLabBUZ(8) = LabBUZ8
        pLabBUZ(9) = LabBUZ9
        pLabBUZ(10) = LabBUZ10
        pLabBUZ(11) = LabBUZ11
        pLabBUZ(12) = LabBUZ12
        pLabBUZ(13) = LabBUZ13
        pLabBUZ(14) = LabBUZ14
        pLabBUZ(15) = LabBUZ15
        pLabBUZ(16) = LabBUZ16
        pLabBUZ(17) = LabBUZ17
        pLabBUZ(18) = LabBUZ18
        pLabBUZ(19) = LabBUZ19          ' 2012.06.06  Rectify

        ' The designer position and width of each panel are captured once, before any panel moves,
        ' including the moves at the end of this method. The 5- and 10-column layouts derive
        ' merged widths from panelWidth(0) and place column i at panelLocation(4i) or
        ' panelLocation(2i).
        For i = 0 To 19
            panelLocation(i).x = pPanel(i).Location.X
            panelLocation(i).y = pPanel(i).Location.Y
            panelWidth(i) = pPanel(i).Width
        Next

        ' In every layout mSegCnt is the last visible column index and mSegUnit the column count:
        ' 19/20 here, 9/10 for seg_10 and 4/5 for seg_5. BtnBackSegment uses mSegCnt as a loop
        ' bound, and init_chart divides by mSegUnit.
        seg_20.Checked = True
        mSegCnt = 19
        mSegUnit = 20

        CmbTime.Text = "100"        '2011.08.22
        CmbYmax.Text = "1200"

        ' These snapshots are what CmbTime_TextChanged compares against to flag a scale change.
        ' They are also what cumu_data writes back into the boxes when a load fails.
        befCmbX = CmbTime.Text           '2012.11.19 Added 
        befCmbY = CmbYmax.Text

        i = 0

        ' When the common data is already loaded, the arrays are not re-read and are shown as they
        ' are.
        If gCommInitFlag = True Then

            '再読みなし(以前の状態の表示)
        Else

            gCommInitFlag = False    '2012.02.03

            '共通ﾊﾟﾗﾒｰﾀを読込む
            Call cumu_data()
        End If

        i = 0
        ' Segment data holds 100 entries, 0 to 99. Page starts are clamped so that mPageStr + i
        ' never goes past 99. Only when no program is loaded do the times and classes get
        ' placeholders; SS_DEG and BUZ_DEG are not reset here, so they keep their earlier text.
        If gCommInitFlag = False Then
            Do While i <= SegMax        '2012.01.20
                gTIM(i) = "-:--"
                PID_CLAS(i) = "A"
                i += 1
            Loop
        End If

        ' Labels are filled from entries 0 to 19 regardless of mPageStr, which matches the first
        ' page of the twenty-column layout.
        i = 0
        Do While i <= 19
            pLabTIM(i).Text = gTIM(i)
            pLabPID(i).Text = PID_CLAS(i)
            pLabSS(i).Text = SS_DEG(i)
            pLabBUZ(i).Text = BUZ_DEG(i)
            i += 1
        Loop

        ' Both flags are cleared again in FmSegGraph_FormClosing.
        gbThisFormFlag = True
        gbShowForm = True

        ' Panels 1 to 19 move so that column i starts at upPict.Left plus i times graph 0's mXmax
        ' divided by 20 (integer division), while panel 0 stays put. For example, mXmax 800 puts
        ' panel 3 at upPict.Left + 120. panelLocation still holds the designer positions, so a
        ' later layout switch moves panels back onto those.
        For i = 1 To 19
            pPanel(i).Left = upPict.Left + CInt(TempSegGraph(0).mXmax \ 20) * i
        Next i

        cmbBoxNoFoucus()          '2012.06.08 Add

    End Sub

    ''' <summary>
    ''' Resets only the text of the twenty label columns. It leaves gTIM, PID_CLAS, SS_DEG and
    ''' BUZ_DEG untouched, so the next refill from those arrays brings the old values back.
    ''' </summary>
    Public Sub label_cls()

        Dim i As Integer

        i = 0
        Do While i <= 19
            pLabSeg(i).Text = i.ToString("00")
            pLabTIM(i).Text = "-:--"         '    0:00(ok)
            pLabPID(i).Text = "A"
            pLabSS(i).Text = "0"
            pLabBUZ(i).Text = "0"
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' Clearing gCommInitFlag makes cumu_data call cumu_Time and redraw instead of returning at
    ''' once. Unlike chkData, this keeps the current array contents.
    ''' </summary>
    Public Sub ReRefGraph()  '2014.08.18 Add
        gCommInitFlag = False
        Call cumu_data()
    End Sub

    ''' <summary>
    ''' Placeholders are written into all four arrays first, then the data is reloaded and redrawn.
    ''' </summary>
    Public Sub chkData()
        gCommInitFlag = False    '2012.02.03
        Call segTitle_cls()
        Call cumu_data()
    End Sub

    ''' <summary>
    ''' num is still 0 when ToString runs, so z1 is "00". SS_DEG and BUZ_DEG entries therefore get
    ''' "00", where label_cls shows "0". The loop covers 0 to SegMax, not just the visible page.
    ''' </summary>
    Private Sub segTitle_cls()
        Dim num As Integer
        Dim z1, z2, z3 As String
        z1 = num.ToString("00")
        z2 = "-:--"
        z3 = "A"
        num = 0
        Do While num <= SegMax        '2012.09.11
            gTIM(num) = z2
            PID_CLAS(num) = z3
            SS_DEG(num) = z1
            BUZ_DEG(num) = z1
            num = num + 1
        Loop
    End Sub

    ''' <summary>
    ''' When gCommInitFlag is True this does nothing at all, not even a redraw. Otherwise a True
    ''' result from cumu_Time marks the data as loaded. A False result restores the scale boxes,
    ''' clears the size-change flags, wipes all three graphs, and shows a message unless bNonSegTime
    ''' is True. Both results then go on to init_chart and setRefLineGraph.
    ''' </summary>
    Private Sub cumu_data()   '2013.11.09 Modify
        ' ミニグラフ内ﾃﾞｰﾀを全て更新

        Dim num As Integer
        num = 0      '2012.2.2 Add

        If gCommInitFlag Then

            '処理なし
        Else

            '実行中(gTotalSecond =ON)→OFF →処理せず。
            '                                 :
            '                           実行中(gTotalSecond=OFF) →処理

            Dim bRet As Boolean     '2014.08.20 Add

            ' Only the Boolean result is used here. It alone decides between the loaded and the
            ' reset paths below.
            bRet = GraphicModule.cumu_Time()   '2011.12.04  ***2012.12.11

            If bRet = True Then
                gCommInitFlag = True     '2012.11.09  Add

            Else

                gXsize_Change = False    '2012.02.07 Add
                gYsize_Change = False

                ' Puts the scale boxes back to the befCmbX/befCmbY snapshots taken at Load.
                CmbTime.Text = befCmbX    '2012.11.19  Add
                CmbYmax.Text = befCmbY

                gCommInitFlag = False    '2012.02.03

                num = 0
                ' Indexes 0 to 2 are the three graphs. Each is cleared, set up with mSegUnit
                ' columns and 12, then has its plot reset, the same sequence setRefLineGraph
                ' repeats.
                Do While num <= 2        '2012.01.27
                    With TempSegGraph(num)      ' 0 to 2 : Main, APL1, APL2
                        .cls_pic()
                        .reInitial(mSegUnit, 12) '2013.06.28 Add
                        .reset_plot()
                    End With
                    num = num + 1
                Loop

                If bNonSegTime = True Then    '2014.08.20 Add
                    '処理なし

                Else

                    ' Reached only when the load fails and bNonSegTime is False.
                    MessageBox.Show("実行プログラムがありません", "情報",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If

            ' Runs after both outcomes. With gCommInitFlag False, init_chart only sets graph 0's
            ' vertical scale.
            Call init_chart()    '2012.01.24 Add
            Call setRefLineGraph()   ' 2012.2.13 Add

        End If

    End Sub

    ''' <summary>
    ''' With data loaded, picks the time scale from gTotalSecond and sets each graph's vertical
    ''' scale and per-step horizontal scale. On the first page it also refreshes the labels.
    ''' </summary>
    Private Sub init_chart()    '2012.01.24 Add

        '初期表示(0～20分) ; 20Hrs以上->safe(なぜなら、1:1計算するため）
        If gCommInitFlag Then

            '*** 2012.1.29 
            If gTotalSecond > 720000 Then   '  > 200Hrs = 8.33日
                CmbTime.Text = CStr(240)     '                    = 4.0日(約4日)
            ElseIf gTotalSecond > 360000 Then
                CmbTime.Text = CStr(200)     '                    = 3.3日(約4日)
            ElseIf gTotalSecond > 180000 Then
                CmbTime.Text = CStr(100)     '                    = 1.6日(約4日)
            ElseIf gTotalSecond > 72000 Then ' 12HRSから24HRSまでの範囲の時
                CmbTime.Text = CStr(50)      ' 50HRS表示   
            ElseIf gTotalSecond > 36000 Then
                CmbTime.Text = CStr(20)
            ElseIf gTotalSecond > 3600 Then
                CmbTime.Text = CStr(10)
            Else
                CmbTime.Text = CStr(1)
            End If

            Dim i As Integer
            Dim num As Integer
            num = 0
            Do While num <= 2        '2012.01.23

                With TempSegGraph(num)      ' 0 to 2 : Main, APL1, APL2
                    ' mDY is picture units per unit of the CmbYmax value: mYmax 600 with CmbYmax
                    ' "1200" gives 0.5. CInt raises an exception if the box holds text that is not
                    ' a number.
                    .mDY = .mYmax / CInt(CmbYmax.Text)    '      pixel/deg.c
                    '**** 2012.3.9 Modify***
                    For i = 0 To gValidRows - 1
                        If gEachStepSecond(i) = 0 Then
                            .mDTseg(i) = .mXmax / mSegUnit / (60)
                        Else
                            .mDTseg(i) = .mXmax / mSegUnit / gEachStepSecond(i)
                        End If
                    Next
                    '***********************
                End With

                num = num + 1
            Loop

            Dim aa As Integer
            aa = 0      '2012.1.28 
            ' Only the first page is refreshed here. All twenty label columns are written even
            ' when only 5 or 10 are visible.
            If mPageStr = 0 Then       '2012.2.1 Modify

                Do While aa <= 19        '2012.01.20
                    pLabTIM(aa).Text = gTIM(aa)
                    pLabPID(aa).Text = PID_CLAS(aa)
                    pLabSS(aa).Text = SS_DEG(aa)
                    pLabBUZ(aa).Text = BUZ_DEG(aa)
                    aa = aa + 1
                Loop
            End If        '2012.2.1 Modify_End

        Else

            ' Without loaded data only graph 0 gets a vertical scale, fixed at mYmax / 600. mDTseg
            ' is left as it was.
            With TempSegGraph(0)      ' 0 to 2 : Main, APL1, APL2
                .mDY = .mYmax / CSng(600)    '      pixel/deg.c
            End With

        End If

    End Sub

    ''' <summary>
    ''' Clears all three graphs, then draws the DarkCyan reference line on graph 0 only. It passes
    ''' one vertex per step from the current page start onward, and x advances by one column width
    ''' per step.
    ''' </summary>
    Private Sub setRefLineGraph()     '2012.2.13 Add

        Dim t As Integer

        For t = 0 To 2 ' 2012.01.23

            With TempSegGraph(t)      ' 0 to 2 : Main, APL1, APL2
                .cls_pic()  ' ***
                .reInitial(mSegUnit, 12) '2013.06.28 Add
                .reset_plot()
            End With

        Next   ' t

        Dim i As Integer
        Dim plotX, preX, plotY, dx2 As Single
        Dim dt As Single

        ' The first page starts the line at Tempset. Later pages start at the reference value of
        ' the step just before the page (mPageStr - 1), so the line picks up at the level where
        ' the previous page ended.
        If mPageStr = 0 Then       '2012.2.1 Modify

            ' 1st line (time = 0, segment = 0,..19)
            dt = TempSegGraph(0).mDY
            plotX = 0
            preX = 0
            plotY = Tempset * dt    ' 2012.01.13 Modify(Was “Temp[0] * dt”)0403
            TempSegGraph(0).drawLineGraph(plotX, plotY, Color.DarkCyan)
            ' 2012.03.09 Modify unit=60sec.
            For i = 0 To gValidRows - 1
                dx2 = TempSegGraph(0).mDTseg(i)

                If gEachStepSecond(i) = 0 Then
                    preX = 60 * dx2
                Else
                    preX = gEachStepSecond(i) * dx2
                End If

                plotX = plotX + preX

                plotY = gSegRefTemp(i) * dt   ' 2012.2.13 Was "Segment Temp(now i)"
                TempSegGraph(0).drawLineGraph(plotX, plotY, Color.DarkCyan)
            Next

        Else

            ' 1st line (time = 0, segment = 0,..19)
            dt = TempSegGraph(0).mDY
            plotX = 0
            preX = 0
            plotY = gSegRefTemp(mPageStr - 1) * dt    ' 2012.02.09 Modify
            TempSegGraph(0).drawLineGraph(plotX, plotY, Color.DarkCyan)
            ' 2012.03.09 Modify unit=60sec.
            For i = 0 To (gValidRows - 1) - mPageStr
                dx2 = TempSegGraph(0).mDTseg(i + mPageStr)
                If gEachStepSecond(i + mPageStr) = 0 Then
                    ' As on the first page, a zero-length step still moves x by one panel width.
                    preX = 60 * dx2
                Else
                    preX = gEachStepSecond(i + mPageStr) * dx2
                End If
                plotX = plotX + preX
                plotY = gSegRefTemp(i + mPageStr) * dt
                TempSegGraph(0).drawLineGraph(plotX, plotY, Color.DarkCyan)
            Next
        End If

    End Sub

    '*** Form窓クローズ　***
    Private Sub FmSegGraph_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears the form-open flags so the main window knows this window is gone. Startflg is
        ' trend 1's (its redraws rebuild the pictures while it is 0): it is left alone while trend 1
        ' is shown.
        If Not Sta1Flg Then Startflg = 1
        TempsetFlg = 0

        ' These two flags were set at the end of Load.
        gbShowForm = False

        gbThisFormFlag = False

        ' The host form gets SMain_Non2 and NewForm_True calls. The data read and write menu items
        ' are enabled only while MsPort is open.
        With MDI_hostForm

            .SMain_Non2()
            .NewForm_True()      '2014.03.18 Modify ("Non" -> "True")

            If .MsPort.IsOpen Then
                .データ読込ToolStripMenuItem.Enabled = True
                .データ書込みToolStripMenuItem.Enabled = True
            Else
                .データ読込ToolStripMenuItem.Enabled = False
                .データ書込みToolStripMenuItem.Enabled = False
            End If

        End With

        Sta2Flg = False

    End Sub

    ''' <summary>
    ''' Undoes the menu swap made in FmSegGraph_Activated. The mFlag guard restores the host menus
    ''' only if an activation happened since the last restore, then reconnects or disconnects
    ''' communication according to MsPort.IsOpen.
    ''' </summary>
    Private Sub FmSegGraph_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If mFlag = True Then
            mFlag = False
            With MDI_hostForm
                .graphFileMenu.Visible = False
                .FileMenu.Visible = True
                .電気炉pToolStripMenuItem.Visible = True
                .編集EToolStripMenuItem.Visible = True
                .GurafuToolStripMenuItem.Visible = True
                .HelpMenu.Visible = True
                .NewForm_True()
                If .MsPort.IsOpen Then            'Com1.p  = True （ポートオープン済みのとき）
                    .Tuusin_setuzoku()
                Else                                     'Non- Port_connected
                    .Tuusin_setudan()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each activation hides the host's main menus and shows graphFileMenu. mFlag records this so
    ''' FmSegGraph_Closing knows to undo it.
    ''' </summary>
    Private Sub FmSegGraph_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        mFlag = True
        With MDI_hostForm
            .graphFileMenu.Visible = True
            .FileMenu.Visible = False
            .電気炉pToolStripMenuItem.Visible = False
            .編集EToolStripMenuItem.Visible = False
            .GurafuToolStripMenuItem.Visible = False
            .HelpMenu.Visible = False
        End With
    End Sub

    Private Sub FmSegGraph_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub
 
    '*** メニュータイプ　***
    Private Sub seg_10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seg_10.CheckedChanged
        ' This does not test seg_10.Checked, so it rebuilds the ten-column page on any change of
        ' that value. Each of the ten panels becomes 2 × panelWidth(0) − 1 wide and panel i moves
        ' to column 2i's designer position; with a width of 31 that is 61.
        Dim i As Integer
        Dim panel_width0 As Integer      ' パネル幅

        ' AutoScroll is off while panels are resized and moved and back on at the end. Every
        ' layout and paging handler here brackets its changes the same way.
        AutoScroll = False    '2014.08.26 Add

        panel_width0 = panelWidth(0)
        mSegCnt = 9
        mSegUnit = 10

        '**** All Label,PanelクリヤＯＦＦ ****'2011.04.24 
        i = 0
        Do While i <= 19
            pPanel(i).Visible = False
            i = i + 1
        Loop

        '****タイプ通りパネル作成****
        i = 0
        Do While i <= 9
            pPanel(i).Width = 2 * panel_width0 - 1

            pPanel(i).Visible = True

            i = i + 1
        Loop

        i = 1
        Do While i <= 9
            pPanel(i).Left = panelLocation(2 * i).x
            pPanel(i).Top = panelLocation(2 * i).y
            i = i + 1
        Loop

        ' Any start of 89 or more is pulled to 90, so the page shows 90 to 99; any other start can go
        ' on with Next. The Back button is only disabled here, never enabled.
        If mPageStr + 10 >= 99 Then
            mPageCnt = 99     '<vb Modify for 最終ページ>
            mPageStr = 99 - 9
            BtnNextSegment.Enabled = False
        ElseIf mPageStr <= 0 Then
            mPageStr = 0
            mPageCnt = mPageStr + 9  '2011.01.04 Add
            BtnBackSegment.Enabled = False
        Else
            BtnNextSegment.Enabled = True
        End If

        i = 0
        Do While i <= 9       ' ' 2012.06.06 Rectify :  OLD->Do While i <= 19
            pLabSeg(i).Text = (mPageStr + i).ToString("00")
            ' Label sizes follow the layout: 66×12 for ten columns, 132×12 for five, 31×12 for
            ' twenty.
            pLabSeg(i).Size = New Size(66, 12)

            i = i + 1
        Loop

        i = 0

        Do While i <= 9     ' ' 2012.06.06 Rectify : OLD->Do While i <= 19
            pLabTIM(i).Text = gTIM(mPageStr + i)
            pLabTIM(i).Size = New Size(66, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 9    ' ' 2012.06.06 Rectify : OLD->Do While i <= 19
            pLabPID(i).Text = PID_CLAS(mPageStr + i)
            pLabPID(i).Size = New Size(66, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 9    ' ' 2012.06.06 Rectify : OLD->Do While i <= 19
            pLabSS(i).Text = SS_DEG(mPageStr + i)
            pLabSS(i).Size = New Size(66, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 9    ' ' 2012.06.06 Rectify : OLD->Do While i <= 19
            pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
            pLabBUZ(i).Size = New Size(66, 12)
            i = i + 1
        Loop

        ' Only graph 0 is re-gridded, with the same column count as mSegUnit.
        TempSegGraph(0).reInitial(10, 6)

        ' The redraw is handed to the host Timer1 through gXsize_Change instead of calling
        ' cumu_data here.
        gXsize_Change = True  '2012.03.01 Add

        MDI_hostForm.Timer1.Enabled = True     ' 2012.04.23 Add( for form2 REG)

        AutoScroll = True    '2014.08.26 Add

        cmbBoxNoFoucus()   '2012.06.08 Add
    End Sub
    Private Sub seg_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seg_5.CheckedChanged
        Dim i As Integer
        Dim panel_width0 As Integer      ' パネル幅

        AutoScroll = False    '2014.08.26 Add

        ' Five merged panels each become 4 × panelWidth(0) − 3 wide, with panel i placed at column
        ' 4i's designer position; a width of 31 gives 121.
        panel_width0 = panelWidth(0)
        mSegCnt = 4
        mSegUnit = 5

        '**** All Label,PanelクリヤＯＦＦ ****
        For i = 0 To 19
            pPanel(i).Visible = False
        Next

        '****タイプ通りパネル作成****
        For i = 0 To 4
            '  Medium
            pPanel(i).Width = 4 * panel_width0 - 3     '2011.04.24 Medium

            pPanel(i).Visible = True

        Next i

        '　次のパネル配置    2011.04.24 Modify
        For i = 1 To 4
            pPanel(i).Left = panelLocation(4 * i).x
            pPanel(i).Top = panelLocation(4 * i).y
        Next

        ' Any start of 94 or more is pulled to 95, so the page shows 95 to 99; any other start can go
        ' on with Next.
        If mPageStr + 5 >= 99 Then
            mPageCnt = 99     '<vb Modify for 最終ページ>
            mPageStr = 99 - 4
            BtnNextSegment.Enabled = False
        ElseIf mPageStr <= 0 Then
            mPageStr = 0

            mPageCnt = mPageStr + 4  '2011.01.04

            BtnBackSegment.Enabled = False
        Else
            BtnNextSegment.Enabled = True
        End If

        i = 0
        Do While i <= 4            ' Medium : Do While i <= 19      
            pLabSeg(i).Text = (mPageStr + i).ToString("00")
            pLabSeg(i).Size = New Size(132, 12)       ' 2012.06.26 Modify
            i = i + 1
        Loop

        i = 0

        Do While i <= 4             ' Medium : Do While i <= 19      
            pLabTIM(i).Text = gTIM(mPageStr + i)
            pLabTIM(i).Size = New Size(132, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 4            ' Medium : Do While i <= 19      
            pLabPID(i).Text = PID_CLAS(mPageStr + i)
            pLabPID(i).Size = New Size(132, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 4              ' Medium : Do While i <= 19      
            pLabSS(i).Text = SS_DEG(mPageStr + i)
            pLabSS(i).Size = New Size(132, 12)
            i = i + 1
        Loop

        i = 0
        Do While i <= 4               ' Medium : Do While i <= 19      
            pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
            pLabBUZ(i).Size = New Size(132, 12)
            i = i + 1
        Loop

        TempSegGraph(0).reInitial(5, 6)

        gXsize_Change = True  '2012.03.01 Add

        MDI_hostForm.Timer1.Enabled = True     ' 2012.04.23 Add( for form2 REG)

        AutoScroll = True    '2014.08.26 Add

        cmbBoxNoFoucus()   '2012.06.08 Add
    End Sub

    Private Sub seg_20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seg_20.CheckedChanged

        AutoScroll = False    '2014.08.26 Add

        ' On its first run this only resets the page start and sets mFormLoad, leaving the
        ' twenty-column setup from Load as it is. gXsize_Change and Timer1 are still set below.
        If mFormLoad = False Then
            mPageStr = 0
            mFormLoad = True
        Else

            Dim i As Integer
            Dim panel_width0 As Integer      ' パネル幅
            panel_width0 = panelWidth(0)
            mSegCnt = 19     ' Modify
            mSegUnit = 20

            '** 全てクリア
            For i = 0 To 19           '19'
                pPanel(i).Visible = False
            Next

            '** 次のパネル配置
            For i = 0 To 19
                pPanel(i).Width = panel_width0
                pPanel(i).Visible = True
            Next i

            For i = 1 To 19
                pPanel(i).Left = panelLocation(i).x
                pPanel(i).Top = panelLocation(i).y
            Next

            'vb2010 17:19:20 Modify
            If mPageStr + 20 >= 99 Then
                mPageCnt = 99     '<vb Modify for 最終ページ>
                mPageStr = 80
                BtnNextSegment.Enabled = False
            ElseIf mPageStr <= 0 Then
                mPageStr = 0

                mPageCnt = mPageStr + 19  '2011.01.04

                BtnBackSegment.Enabled = False
            End If

            '** 次のＳＥＧ番号をラベルに貼付
            For i = 0 To 19
                pLabSeg(i).Text = (mPageStr + i).ToString("00")

                ' 2012.05.28
                pLabSeg(i).Size = New Size(31, 12)

            Next

            For i = 0 To 19
                pLabTIM(i).Text = gTIM(mPageStr + i)
                ' 2012.05.28
                pLabTIM(i).Size = New Size(31, 12)

            Next

            For i = 0 To 19
                pLabPID(i).Text = PID_CLAS(mPageStr + i)
                ' 2012.05.28
                pLabPID(i).Size = New Size(31, 12)

            Next


            For i = 0 To 19
                pLabSS(i).Text = SS_DEG(mPageStr + i)
                ' 2012.05.28
                pLabSS(i).Size = New Size(31, 12)

            Next
            For i = 0 To 19
                pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
                ' 2012.05.28
                pLabBUZ(i).Size = New Size(31, 12)

            Next

            TempSegGraph(0).reInitial(20, 6)
        End If

        gXsize_Change = True  '2012.03.01 Add

        MDI_hostForm.Timer1.Enabled = True     ' 2012.04.23 Add( for form2 REG)

        AutoScroll = True    '2014.08.26 Add

        cmbBoxNoFoucus()   '2012.06.08 Add

    End Sub

    '*** ＳＥＧ1段進む ***/ 2011.02.2 Same 5seg count and display
    Private Sub BtnNextSegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSegment.Click
        Dim i As Integer
        Dim panel_width0 As Integer      ' パネル幅

        AutoScroll = False     '2014.08.26 Add

        panel_width0 = panelWidth(0)

        ' Advances one page in the current unit, rebuilds that unit's layout, then clamps. Case 5
        ' from 90 gives 95; 95 + 4 = 99 ≥ 99, so the start stays 95 and Next is disabled. Case 10
        ' from 80 gives 90 and Case 20 from 60 gives 80, both disabling Next. Any other mSegUnit
        ' leaves the page unchanged but still reloads below.
        Select Case mSegUnit     ' mSegCnt stil shows prior segcnt except form_load.
            Case 5        '2011.01.17  'At_start, r now "0"
                mPageStr += 5

                '**** All Label,PanelクリヤＯＦＦ ****'2011.04.24
                For i = 0 To 19           '19'
                    pPanel(i).Visible = False
                Next

                For i = 0 To 4
                    pPanel(i).Width = panel_width0 * 4 - 3    '2011.04.24  
                    pPanel(i).Visible = True
                Next i

                '　次のパネル配置    2011.04.24 Modify
                For i = 1 To 4
                    pPanel(i).Left = panelLocation(4 * i).x
                    pPanel(i).Top = panelLocation(4 * i).y
                Next

                'vb2010 17:19:20 Modify
                If mPageStr + 4 >= 99 Then        '2013.11.06 [because (99-4) possible]
                    mPageCnt = 99     '<vb Modify for 最終ページ>
                    mPageStr = 99 - 4
                    BtnNextSegment.Enabled = False
                Else
                    BtnBackSegment.Enabled = True
                End If


                '** 次のＳＥＧ番号をラベルに貼付
                For i = 0 To 4        'Medium :  0 To 19
                    pLabSeg(i).Text = (mPageStr + i).ToString("00")
                Next


                For i = 0 To 4          'Medium :  0 To 19
                    pLabTIM(i).Text = gTIM(mPageStr + i)
                Next

                For i = 0 To 4
                    pLabPID(i).Text = PID_CLAS(mPageStr + i)
                Next

                For i = 0 To 4
                    pLabSS(i).Text = SS_DEG(mPageStr + i)
                Next
                For i = 0 To 4
                    pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
                Next

                TempSegGraph(0).reInitial(5, 6)

            Case 10       '2011.02.02 '   9'
                mPageStr += 10

                '**** All Label,PanelクリヤＯＦＦ ****'2011.04.24
                For i = 0 To 19           '19'
                    pPanel(i).Visible = False
                Next

                For i = 0 To 9
                    pPanel(i).Width = panel_width0 * 2 - 1  '2011.04.24
                    pPanel(i).Visible = True
                Next i

                '　次のパネル配置    2011.04.24 Modify
                For i = 1 To 9
                    pPanel(i).Left = panelLocation(2 * i).x
                    pPanel(i).Top = panelLocation(2 * i).y
                Next

                'vb2010 17:19:20 Modify
                If mPageStr + 9 >= 99 Then
                    mPageCnt = 99     '<vb Modify for 最終ページ>
                    mPageStr = 99 - 9
                    BtnNextSegment.Enabled = False
                Else
                    BtnBackSegment.Enabled = True
                End If


                '** 次のＳＥＧ番号をラベルに貼付
                For i = 0 To 9    'Medium : For i = 0 To 19
                    pLabSeg(i).Text = (mPageStr + i).ToString("00")
                Next


                For i = 0 To 9     'Medium : For i = 0 To 19
                    pLabTIM(i).Text = gTIM(mPageStr + i)
                Next

                For i = 0 To 9
                    pLabPID(i).Text = PID_CLAS(mPageStr + i)
                Next

                For i = 0 To 9
                    pLabSS(i).Text = SS_DEG(mPageStr + i)
                Next
                For i = 0 To 9
                    pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
                Next

                TempSegGraph(0).reInitial(10, 6)

            Case 20        '2011.02.25

                mPageStr += 20

                '**** All Label,PanelクリヤＯＦＦ ****'2011.04.24
                For i = 0 To 19
                    pPanel(i).Visible = False
                Next

                For i = 0 To 19
                    pPanel(i).Width = panel_width0
                    pPanel(i).Visible = True
                Next i

                '　次のパネル配置    2011.04.24 Modify
                For i = 1 To 19
                    pPanel(i).Left = panelLocation(i).x
                    pPanel(i).Top = panelLocation(i).y
                Next


                'vb2010 17:19:20 Modify
                If mPageStr + 19 >= 99 Then
                    mPageCnt = 99     '<vb Modify for 最終ページ>
                    mPageStr = 99 - 19
                    BtnNextSegment.Enabled = False
                Else
                    BtnBackSegment.Enabled = True
                End If

                '** 次のＳＥＧ番号をラベルに貼付
                For i = 0 To 19
                    pLabSeg(i).Text = (mPageStr + i).ToString("00")
                Next


                For i = 0 To 19
                    pLabTIM(i).Text = gTIM(mPageStr + i)
                Next

                For i = 0 To 19
                    pLabPID(i).Text = PID_CLAS(mPageStr + i)
                Next

                For i = 0 To 19
                    pLabSS(i).Text = SS_DEG(mPageStr + i)
                Next
                For i = 0 To 19
                    pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
                Next

                TempSegGraph(0).reInitial(20, 6)

            Case Else

        End Select

        ' Every page turn forces a reload so the graphs are redrawn for the new start.
        gCommInitFlag = False    '2012.02.03

        '共通ﾊﾟﾗﾒｰﾀを読込む
        Call cumu_data()

        AutoScroll = True    '2014.08.26 Add

        cmbBoxNoFoucus()   '2012.06.08 Add

    End Sub

    '*** ＳＥＧ1段戻る ***
    Private Sub BtnBackSegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackSegment.Click
        Dim i As Integer

        AutoScroll = False

        ' 現在の単位(5/10/20)で1ページ戻る。パネル配置は同じ単位のまま
        mPageStr -= mSegUnit
        ' With unit 10 at start 5: 5 − 10 = −5, so the start becomes 0 and Back is disabled. Next
        ' is always re-enabled because stepping back leaves a later page to return to.
        If mPageStr <= 0 Then
            mPageStr = 0
            mPageCnt = mPageStr + mSegCnt
            BtnBackSegment.Enabled = False
        End If
        BtnNextSegment.Enabled = True

        '** 前のＳＥＧ番号をラベルに貼付
        For i = 0 To mSegCnt
            pLabSeg(i).Text = (mPageStr + i).ToString("00")
            pLabTIM(i).Text = gTIM(mPageStr + i)
            pLabPID(i).Text = PID_CLAS(mPageStr + i)
            pLabSS(i).Text = SS_DEG(mPageStr + i)
            pLabBUZ(i).Text = BUZ_DEG(mPageStr + i)
        Next

        ' Same re-gridding as the layout handlers, using the current unit.
        TempSegGraph(0).reInitial(mSegUnit, 6)

        gCommInitFlag = False
        Call cumu_data()

        AutoScroll = True

        cmbBoxNoFoucus()
    End Sub

    '*** 時間・温度目盛りの変更 → メインのTimer1でReRefGraph ***
    Private Sub CmbTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTime.TextChanged, CmbYmax.TextChanged
        If CmbTime.Text <> befCmbX Then gXsize_Change = True
        If CmbYmax.Text <> befCmbY Then gYsize_Change = True
        If gXsize_Change Or gYsize_Change Then
            MDI_hostForm.Timer1.Enabled = True
        End If
        cmbBoxNoFoucus()
    End Sub

    ''' <summary>
    ''' Clicking the form or the picture also takes focus away from the scale boxes.
    ''' </summary>
    Private Sub FmSegGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, upPict.MouseClick
        cmbBoxNoFoucus()
    End Sub

    ''' <summary>
    ''' Setting ActiveControl to Nothing leaves no control on this form focused. It is called at the
    ''' end of most handlers so the scale boxes do not keep the keyboard focus.
    ''' </summary>
    Public Sub cmbBoxNoFoucus()
        ' このフォームにTextBox1はないので、フォーカスを外す
        Me.ActiveControl = Nothing
    End Sub

End Class
