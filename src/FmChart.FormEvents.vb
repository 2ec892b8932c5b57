' Sets up the chart form's state. The constructor and the Load handler size the shared graph
' buffers, read the accumulated data, pick a time span for the combo box and scroll bar, build the
' temperature, vacuum and event graph objects, and blank the status labels. Activated switches the
' host window's menus to the graph set. FormClosing either refuses to close while the host is
' recording, or resets the run flags and restores the host menus. TimSB must run after cumu_data
' because it reads gTotalSecond, and before the charts are initialised because they take
' CmbTime.Text.
Option Strict On
Option Explicit On 

Partial Public Class FmChart
    Inherits System.Windows.Forms.Form

    Dim mFlag As Boolean = False

    '始めの位置

    Private P1 As Integer = 715
    Private P2 As Integer = 690


    'Graph上の数字

    Private TmpPo(RowMax) As Single

    ''' <summary>
    ''' Each per-row array is declared with upper bound RowMax, so it holds RowMax + 1 entries
    ''' indexed 0 to RowMax; only TimPo is Public and Double.
    ''' </summary>
    Public TimPo(RowMax) As Double

    Private VacOn(RowMax) As Single
    Private VacOff(RowMax) As Single

    Private RelOn(RowMax) As Single
    Private RelOff(RowMax) As Single

    Private Gs1On(RowMax) As Single
    Private Gs1Off(RowMax) As Single

    Private Gs2On(RowMax) As Single
    Private Gs2Off(RowMax) As Single

    Private Ev1On(RowMax) As Single
    Private Ev1Off(RowMax) As Single

    Private Ev2On(RowMax) As Single
    Private Ev2Off(RowMax) As Single

    'graph Time

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Call InitializeComponent()
        gXsize_Change = False
        gYsize_Change = False

        gbThisFormFlag = True       'Thisform flag add(2010.1.29)
        gbShowForm = False          'showform mode flg add(2010.4.13)

        '[Add](2010.5.19)
        ReDim GraphicModule.gPVTemp(MAX_MEMORY)
        ' ReDim without Preserve discards whatever the shared buffers held, so every new FmChart
        ' starts with empty buffers of MAX_MEMORY + 1 entries.
        ReDim GraphicModule.gPVTime(MAX_MEMORY)
        ReDim GraphicModule.gGraphYVaccum(MAX_MEMORY)
        ReDim GraphicModule.goEvent(MAX_MEMORY, KINDMAX)
        ' Upper bounds 200 and 6 give 201 rows of 7 columns.
        ReDim GraphicModule.stEventData(200, 6)
        ' Upper bound 3 makes four slots, but the loop below fills only indexes 0 to 2.
        ReDim TempDataGraph(3)
        Dim c As Integer
        'ES apply quickly(2010.8.19)
        Call cumu_data()
        Dim timvs As Long
        ' Integer division turns seconds into whole minutes for the combo list, e.g. 7,250 s gives
        ' 120.
        timvs = GraphicModule.gTotalSecond \ 60
        Call CmbT_Item(timvs)
        ' This order matters: TimSB reads the gTotalSecond just set by cumu_data, and the loop
        ' below passes the CmbTime.Text that TimSB chose to every chart's initial_set.
        Call TimSB()    'タイムスクロールバー大きさ設定
        Call Scr_kan()

        For c = 0 To 2
            TempDataGraph(c) = New ChartClass
            TempDataGraph(c).initialize(upPic)  'グラフの背景設定
            TempDataGraph(c).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)
        Next
        ' The three charts share upPic and differ only by kind: set temperature, process
        ' temperature and vacuum value.
        TempDataGraph(0).pChartKinds = ChartClass.eGraphKinds.e設定温度
        TempDataGraph(1).pChartKinds = ChartClass.eGraphKinds.eプロセス温度
        TempDataGraph(2).pChartKinds = ChartClass.eGraphKinds.e真空値


        '-------------------------------------------------------------------------------
        ReDim EventGraph(ENDOCLASS)
        ' ENDOCLASS + 1 event graphs are created, all drawn on LowPic.
        For c = 0 To ENDOCLASS
            EventGraph(c) = New EventClass
            EventGraph(c).initialize(LowPic)  'グラフの背景設定
            EventGraph(c).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
        Next

        ' The labels are blanked only when neither flag is set. Unlike Ini_label_txt, this loop
        ' also blanks the text of index 12.
        If Module1.SSTflg = False Then
            If Module1.bSTS_StateFlag = False Then

                For c = 0 To 12
                    pLabDisp(c).Text = " "
                    If c <> 12 Then pLabDisp(c).BackColor = SystemColors.Control
                    If c < 6 Then pLabEVobj(c).BackColor = SystemColors.Control
                    If c < 9 Then
                        txtLabDisp(c).BackColor = SystemColors.Control
                        txtLabDisp(c).Text = " "
                    End If
                    Me.ToolStatusRun.BackColor = SystemColors.Control
                    Me.ToolStatusRun.Text = "待機中"
                Next
            End If
        End If
    End Sub

    Private Sub FmChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Each time the form gains focus, the host's menu bar is switched to the graph menus, and
        ' its file, edit, graph and help menus are hidden.
        cmbBoxNoFoucus()

        ' mFlag is set on every activation; FmChart_Closing clears it when the form closes.
        mFlag = True

        With MDI_hostForm
            .graphFileMenu.Visible = True
            .FileMenu.Visible = False
            .電気炉pToolStripMenuItem.Visible = True
            .編集EToolStripMenuItem.Visible = False
            .GurafuToolStripMenuItem.Visible = False
            .HelpMenu.Visible = False
        End With


        '-------------------------------------------------------------------------------
    End Sub

    ' Once MenuRun is merged, the item sits on the main menu bar, which must lay it out again when it is shown or
    ' hidden: setting Visible lays out only MenuRun, the strip it came from.
    Private Sub 運転中操作ToolSMenuItem_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 運転中操作ToolSMenuItem.VisibleChanged
        MDI_hostForm.MenuStrip.PerformLayout()
    End Sub


    Private Sub FmChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' While the host is recording, the close is cancelled before any flag changes, so the form
        ' stays fully active.
        If MDI_hostForm.RecordFlg Then  'Mod(2010.9.7)
            e.Cancel = True
            Exit Sub
        End If


        'スタートフラグをよくしなければならぬ。
        Module1.Startflg = 1
        ' These resets run on every permitted close, whichever state branch follows.
        Module1.TempsetFlg = 0
        Dim c As Short

        gbShowForm = False        '2010.4.13 add
        gbThisFormFlag = False        'THisform flag add(2010.1.29)

        ' With no state flag, the labels are cleared and the host is returned to its non-graph
        ' menu state. Otherwise the run-time menu set is restored.
        If Module1.bSTS_StateFlag = False Then
            For c = 0 To 12
                pLabDisp(c).Text = " "
                If c <> 12 Then pLabDisp(c).BackColor = SystemColors.Control
                If c < 6 Then pLabEVobj(c).BackColor = SystemColors.Control
                If c < 9 Then
                    txtLabDisp(c).BackColor = SystemColors.Control
                    txtLabDisp(c).Text = " "
                End If
                Me.ToolStatusRun.BackColor = SystemColors.Control
                Me.ToolStatusRun.Text = "待機中"
            Next

            With MDI_hostForm
                'グラフのフォーム状態をFLAGでメインフォームにわたす
                .SMain_Non()

                'メインのmenu状態をFLAGで
                'メインのメニューー項目外部とフォームの区別をする。
                .NewForm_True()

                '基本４つ
                If .MsPort.IsOpen = True Then
                    ' Data read and write stay usable only while the host's serial port is open.
                    .データ読込ToolStripMenuItem.Enabled = True
                    .データ書込みToolStripMenuItem.Enabled = True
                Else
                    .データ読込ToolStripMenuItem.Enabled = False
                    .データ書込みToolStripMenuItem.Enabled = False
                End If
            End With

            ' Sta1Flg is cleared on both paths that reach the end of a normal close.
            Module1.Sta1Flg = False
        Else
            ' iBtclk is initialised to Yes, so the following test takes its first branch.
            Dim iBtclk As Microsoft.VisualBasic.MsgBoxResult = MsgBoxResult.Yes
            If iBtclk = MsgBoxResult.Yes Then

                'メインフォームのボタン管理を行う
                With MDI_hostForm

                    ' The hourly trend item is re-enabled before the host restores its edit and
                    ' run menus.
                    .ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = True

                    'メインのmenu状態をFLAGで
                    'メインのメニューー項目外部とフォームの区別をする。
                    .NewForm_True()

                    'メインフォームの送信メニュー項目ボタン状態をFLAGで
                    .Hensyuu_Disp_False()

                    'メインフォームの運転メニュー項目ボタン状態をFLAGで
                    .Unten_Stop_True()

                    '基本４つ
                    If .MsPort.IsOpen = True Then
                        .データ読込ToolStripMenuItem.Enabled = True
                        .データ書込みToolStripMenuItem.Enabled = True
                    Else
                        .データ読込ToolStripMenuItem.Enabled = False
                        .データ書込みToolStripMenuItem.Enabled = False
                    End If


                End With

                ' Sta1Flg is cleared here as well, matching the stateless branch.
                Module1.Sta1Flg = False
            Else

                Module1.TempsetFlg = 3
                'スタートフラグをよくしなければならぬ。
                Module1.Startflg = 0
                gbShowForm = True           'showform mode flg add(2010.4.13)
                gbThisFormFlag = True        'Thisform flag add(2010.1.29)
                Timer1.Enabled = True
                With MDI_hostForm
                    'グラフのフォーム状態をFLAGでメインフォームにわたす 2009/06/08 
                    .graph_False()

                    'メインのmenu状態をFLAGで
                    'メインのメニューー項目外部とフォームの区別をする。
                    .NewForm_False()

                    'メインフォームの送信メニュー項目ボタン状態をFLAGで
                    .Hensyuu_Disp_False()

                    'メインフォームの運転メニュー項目ボタン状態をFLAGで
                    .Unten_Start_False()

                    'メインフォームの運転メニュー項目ボタン状態をFLAGで
                    .Unten_Stop_True()



                    '基本４つ。メニュー状態だけなので同じ
                    .データ読込ToolStripMenuItem.Enabled = False
                    .データ書込みToolStripMenuItem.Enabled = False

                End With
            End If
        End If
    End Sub


    Private Sub FormChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gbThisFormFlag = True        'showform mode flg add(2010.4.13)

        Reset()

        gXsize_Change = False
        gYsize_Change = False

        ' The upper bounds give 13 display labels, 10 text slots and 6 event labels. The text slot
        ' at index 9 is never assigned, and the clearing loops touch only indexes 0 to 8.
        ReDim pLabDisp(12)
        ReDim txtLabDisp(9)
        ReDim pLabEVobj(5)

        pLabDisp(0) = Lab経過時間
        pLabDisp(1) = LabPatNo
        pLabDisp(2) = LabSegNo
        pLabDisp(3) = LabSEGTM
        pLabDisp(4) = Lab設定温度
        pLabDisp(5) = Lab現温度
        pLabDisp(6) = LabSSV
        pLabDisp(7) = LabPID
        pLabDisp(8) = Lab運転
        pLabDisp(9) = LabAT
        pLabDisp(10) = LabSS待ち
        pLabDisp(11) = LabVac
        pLabDisp(12) = Lab合計時間

        txtLabDisp(0) = Lab経過時間Txt
        txtLabDisp(1) = labPatNoTxt
        txtLabDisp(2) = LabSegNoTxt
        txtLabDisp(3) = LabSEGTMTxt
        txtLabDisp(4) = Lab設定温度Txt
        txtLabDisp(5) = Lab現温度Txt
        txtLabDisp(6) = LabSSVTxt
        txtLabDisp(7) = LabPIDTxt
        txtLabDisp(8) = LabVacTxt

        pLabEVobj(0) = Lab1
        pLabEVobj(1) = Lab2
        pLabEVobj(2) = Lab3
        pLabEVobj(3) = Lab4
        pLabEVobj(4) = Lab5
        pLabEVobj(5) = Lab6

        ' Ini_label_txt leaves the text of index 12 untouched, so Ini_Label_txt2 blanks it
        ' separately.
        Ini_label_txt() '温度のラベル

        Ini_Label_txt2()


        運転中操作ToolSMenuItem.Visible = False

        ' Hiding the running menu item above raises VisibleChanged, which makes the host menu
        ' strip lay itself out again.
        GraphicModule.gCommInitFlag = False

        'グラフ描写用データ読み込み
        Call cumu_data()

        ' Load repeats the constructor's data read and span selection, so the combo box and scroll
        ' bar reflect the data as it stands when the form is shown.
        Dim timvs As Long
        timvs = GraphicModule.gTotalSecond \ 60
        Call CmbT_Item(timvs)


        Call TimSB()    'タイムスクロールバー大きさ設定

        Call Scr_kan()
        ' These three calls run only here, after TimSB has set the scroll range.
        Call TimA()
        Call Scrol_Hi()
        Call TxtSc_mid()

        ' Clearing SSTflg here means a later constructor run will blank the labels unless
        ' bSTS_StateFlag is set.
        Module1.SSTflg = False

        Me.cmbBoxNoFoucus()

    End Sub


    Public Sub Ini_label_txt()
        Dim c As Integer
        'ラベル設定初期化
        For c = 0 To 12
            ' Index 12 keeps its text, while its background is also skipped by the next test, so
            ' this method never changes that label.
            If c < 12 Then pLabDisp(c).Text = " "
            If c <> 12 Then pLabDisp(c).BackColor = SystemColors.Control
            If c < 6 Then pLabEVobj(c).BackColor = SystemColors.Control
            If c < 9 Then
                txtLabDisp(c).BackColor = SystemColors.Control
                txtLabDisp(c).Text = " "
            End If
        Next c
        ' Refresh repaints the cleared labels at once instead of waiting for the next paint cycle.
        Me.Refresh()
    End Sub

    Public Sub Ini_Label_txt2()
        pLabDisp(12).Text = " "
    End Sub

    Public Sub TimSB()

        '指定時間内のデータがあればそれに合わせる　20130207
        If GraphicModule.gTotalSecond < 35994001 Then
            If GraphicModule.gTotalSecond < 18000001 Then
                If GraphicModule.gTotalSecond < 7200001 Then
                    If GraphicModule.gTotalSecond < 3600001 Then
                        If GraphicModule.gTotalSecond < 1800001 Then
                            If GraphicModule.gTotalSecond < 720001 Then
                                If GraphicModule.gTotalSecond < 360001 Then
                                    If GraphicModule.gTotalSecond < 180001 Then
                                        If GraphicModule.gTotalSecond < 72001 Then
                                            If GraphicModule.gTotalSecond < 36001 Then
                                                If GraphicModule.gTotalSecond < 18001 Then
                                                    If GraphicModule.gTotalSecond < 7201 Then
                                                        If GraphicModule.gTotalSecond < 3601 Then
                                                            ' Totals up to 3,600 s choose span "1". From 3,601
                                                            ' to 7,200 s choose "2", and up to 18,000 s choose
                                                            ' "5".
                                                            CmbTime.Text = "1"
                                                        Else
                                                            CmbTime.Text = "2"
                                                        End If
                                                    Else
                                                        CmbTime.Text = "5"
                                                    End If
                                                Else
                                                    CmbTime.Text = t10 '"10"
                                                End If
                                            Else
                                                CmbTime.Text = t9 '"20"
                                            End If
                                        Else
                                            CmbTime.Text = t8 '"50"
                                        End If
                                    Else
                                        CmbTime.Text = t7 '"100"
                                    End If
                                Else
                                    CmbTime.Text = t6 '"200"
                                End If
                            Else
                                CmbTime.Text = t5 '"500"
                            End If
                        Else
                            CmbTime.Text = t4 '"1000"
                        End If
                    Else
                        CmbTime.Text = t3 '"2000"
                    End If
                Else
                    CmbTime.Text = t2 '"5000"
                End If
            Else
                CmbTime.Text = t1 '"10000"
            End If
            ' CInt requires CmbTime.Text to hold a whole number. Every branch assigns either a
            ' literal or one of the t constants.
            pScrWidth = CInt(CmbTime.Text)
        Else
            ' The largest totals get the same t1 span as the range just below the top threshold.
            CmbTime.Text = t1 '"10000"
            pScrWidth = CInt(CmbTime.Text)
        End If

        With TimeScrollBar
            .Minimum = 0
            ' The scroll range runs from 0 to the chosen span, so span "2" gives Maximum 2.
            .Maximum = CInt(CmbTime.Text)

            ' With span 2, both steps become 3. Because LargeChange then exceeds Maximum -
            ' Minimum, the thumb covers the whole track, and the highest value a user can reach,
            ' Maximum - LargeChange + 1, is 0.
            .SmallChange = pScrWidth + 1    'グラフのスクロールの大きさ 'Mod 2014.12.10
            .LargeChange = pScrWidth + 1    'グラフのスクロールの大きさ 'Mod 2014.12.10

            ' The bar is reset to the start of the data every time the span is recalculated.
            .Value = 0
        End With

    End Sub

End Class
