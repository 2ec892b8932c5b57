' Plots a recorded run on three picture boxes that scroll together. Set temperature from mainData,
' and recorded temperature and vacuum from RecmainData, go to upPic through ChartClass objects.
' Time labels go to PicMid. On/off bars for six event kinds go to LowPic through EventClass
' objects, taken from mainData time columns and from recEvent. The CmbTime value v means v hours
' fill one 660-pixel Page. Changing it runs Scr_kan, TimA, Scrol_Hi and TxtSc_mid, and then a
' one-shot PlayTimer tick calls Graph_Reset to redraw. While active, the form swaps the host
' form's menus, and it restores them when it loses focus or closes.
Option Explicit On

Imports System.ComponentModel
Imports System.IO

Public Class FmChart_rec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on Activated and cleared when the host menus are restored, so LostFocus and Closing
    ''' restore them once per activation instead of on every call.
    ''' </summary>
    Private mFlag As Boolean = False
    '------------------------------------------------------
    ' モーダレスフォームの切り換え用フラグ
    '------------------------------------------------------
    Public gbThisFormFlag As Boolean
    ''' <summary>
    ''' Set True in Load and False in the constructor and in FormClosing.
    ''' </summary>
    Public gbShowForm As Boolean
    ''' <summary>
    ''' Zero until cumu_data has run TimSB; cumu_data then sets it to 1 and skips TimSB on later
    ''' calls, so a scale picked by the user is not reset by a reload.
    ''' </summary>
    Public tFlg As Integer
    '--------------------------------------------------------------------------
    '   定数
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------
    '	描画エリア
    '--------------------------------------------------------------------------

    '	ＸＹ軸目盛りの表示サイズ
    Private Const ChartLeft As Short = 30
    ''' <summary>
    ''' Right end of the plot area in pixels, passed to every chart object's initial_set. Scr_kan
    ''' sets it and Scrol_Hi then overwrites it; both use P2 (690) as the floor.
    ''' </summary>
    Private ChartRight As Integer
    ''' <summary>
    ''' Top Y of the plot. Rec_Graph_ten3 pins vacuum points to this same 13, which is also what 373
    ''' − 3000 × VacDrPo gives.
    ''' </summary>
    Private Const ChartHeight As Short = 13

    ''' <summary>
    ''' Ten Col columns. Scr_kan and Scrol_Hi use P1 and P2 instead of a computed width that falls
    ''' below it.
    ''' </summary>
    Private Const Page As Short = 660 '22×3×10min分
    ''' <summary>
    ''' Pixel width of one axis column. Each column covers a tenth of the CmbTime value in hours, so
    ''' pixels per hour are Col / (v / 10): 132 at v = 5, 66 at v = 10, 33 at v = 20.
    ''' </summary>
    Private Const Col As Short = 66 '1分単位
    ''' <summary>
    ''' Margin added to the computed picture width in Scr_kan; P1 equals Page + So (660 + 55).
    ''' </summary>
    Private Const So As Short = 55
    Private Const Maxpic As Integer = 32670
    Private Const sec As Short = 60
    Private Const tsec As Short = 5
    ''' <summary>
    ''' Small scroll step set by TimA: a tenth of the panel width after 66 pixels are taken off.
    ''' </summary>
    Private Scha As Integer
    ''' <summary>
    ''' Large scroll step set by TimA: the panel width less 66 pixels.
    ''' </summary>
    Private Lcha As Integer

    ''' <summary>
    ''' Hours needed to reach the next multiple of ten from the whole hour count, 0 when already on
    ''' one; 37 h gives 3. Scr_kan sets it and several of its branches add it to c10.
    ''' </summary>
    Private amari As Integer
    ''' <summary>
    ''' Picture width used when the computed width is under Page; equals Page + So.
    ''' </summary>
    Private P1 As Integer = 715
    ''' <summary>
    ''' ChartRight used when the computed right edge is under Page; equals Page + ChartLeft (660 +
    ''' 30).
    ''' </summary>
    Private P2 As Integer = 690

    ''' <summary>
    ''' Copy of the combo text taken at the start of CmbTime_TextChanged and written back to the
    ''' combo there.
    ''' </summary>
    Private cTxtmb As String             'ｺﾝﾎﾞﾎﾞｯｸｽの値
    ''' <summary>
    ''' Scale choices for CmbTime, from largest to smallest. TimSB and CmbT_Item pick among these
    ''' strings, and the rest of the form reads the selected one back with CInt or CDbl.
    ''' </summary>
    Private Const t1 As String = "10000"
    Private Const t2 As String = "5000"
    Private Const t3 As String = "2000"
    Private Const t4 As String = "1000"
    Private Const t5 As String = "500"
    Private Const t6 As String = "200"
    Private Const t7 As String = "100"
    Private Const t8 As String = "50"
    Private Const t9 As String = "20"
    Private Const t10 As String = "10"
    Private Const t11 As String = "5"
    Private Const t12 As String = "2"
    Private Const t13 As String = "1"

    '------------------------------------------------------
    ' 温度点用配列変数
    '------------------------------------------------------
    Private TmpPo(RowMax) As Single
    ''' <summary>
    ''' TmpPo holds the Y of each mainData row's set temperature and TimPo the row's width in
    ''' pixels. Graph_ten fills both, and every Graph_*Out routine steps its X by TimPo, so
    ''' Graph_ten has to run first.
    ''' </summary>
    Private TimPo(RowMax) As Double

    '------------------------------------------------------
    ' ロータリーED用配列変数
    '------------------------------------------------------
    Private VacOn(RowMax) As Single    '圧力制御の真空
    ''' <summary>
    ''' Per-row pixel offsets, measured from the row's start, where each mainData event turns on
    ''' (…On) or off (…Off). The 6000-minute marker for "none in this row" is scaled into these like
    ''' any other time.
    ''' </summary>
    Private VacOff(RowMax) As Single    '圧力制御の真空
    Private RelOn(RowMax) As Single
    Private RelOff(RowMax) As Single
    Private Gs1On(RowMax) As Single    '圧力制御のガス１
    Private Gs1Off(RowMax) As Single
    Private Gs2On(RowMax) As Single
    Private Gs2Off(RowMax) As Single
    Private Ev1On(RowMax) As Single
    Private Ev1Off(RowMax) As Single
    Private Ev2On(RowMax) As Single
    Private Ev2Off(RowMax) As Single

    ''' <summary>
    ''' Axis length in hours chosen by Scr_kan. Picture widths, ChartRight, tick label counts and
    ''' every chart object's initial_set are derived from it.
    ''' </summary>
    Public totalh As Integer            '温度・区分編集画面が５桁以下対応

    '------------------------------------------------------
    ' 定数設定
    '------------------------------------------------------
    Private Const MinTmp As Short = 373                         '圧力制御の下限ポイント
    ''' <summary>
    ''' Pixels per unit of temperature: Y = 373 − value × 0.3, so 1000 plots at 73 and 0 at 373.
    ''' </summary>
    Private Const TmpDrPo As Single = 0.3F                      '温度プロットポイント
    ''' <summary>
    ''' Pixels per unit of the vacuum reading: Y = 373 − value × 0.12, so 2500 plots at 73 and 3000
    ''' reaches the top line at 13.
    ''' </summary>
    Private Const VacDrPo As Single = 0.12F                     '真空プロットポイント
    '  ロータリーボックスＥＶポイント
    Private Const VacF As Short = 35                            'ロータリー　強制
    ''' <summary>
    ''' Each event passes its N and F pair to ChartOnPic and RecChartOnPic2. The pairs step by 30
    ''' from one event to the next (21, 51, 81, 111, 141, 171), and each F is 14 above its N.
    ''' </summary>
    Private Const VacN As Short = 21                            'ロータリー　中断
    Private Const RelF As Short = 65                            '大気開放　強制
    Private Const RelN As Short = 51                            '　　　　　中断
    Private Const Gs1F As Short = 95                            'ガス１　強制
    Private Const Gs1N As Short = 81                            '　　　中断
    Private Const Gs2F As Short = 125                           'ガス２　強制
    Private Const Gs2N As Short = 111                           '　　　中断
    Private Const Ev1F As Short = 155                           'ＥＶ１　強制
    Private Const Ev1N As Short = 141                           '　　　中断
    Private Const Ev2F As Short = 185                           'ＥＶ２　強制
    Private Const Ev2N As Short = 171                           '　　　中断

    '  ロータリーボックスイベントグラフ
    Private Const GRAPHS_ALL As Short = 3                       '運転状態グラフ本数

    '-----------------------------------------------
    '表示用定数　（生データ用）
    '-----------------------------------------------

    Private Const Zer As Integer = 0       ' x

    ''' <summary>
    ''' Highest index of recEventGraph, so three EventClass objects exist. Index 0 draws the
    ''' mainData bars and index 1 the recorded ones.
    ''' </summary>
    Protected ENDOCLASS As Integer = 2 ' ｲﾍﾞﾝﾄｸﾗｽの配列の最大数
    ''' <summary>
    ''' Highest column index of recEvent. Columns 0 to 5 are read by Rec_Graph_VOnten, ROnten,
    ''' G1Onten, G2Onten, E1Onten and E2Onten in that order.
    ''' </summary>
    Private KINDMAX As Integer = 5 ' ｲﾍﾞﾝﾄの種類数－１

    '-----------------------------------------------------
    ' グラフパラメータ格納庫
    '-----------------------------------------------------
    Protected recTempData() As ChartClass
    ''' <summary>
    ''' recTempData index 0 draws set temperature, 1 recorded temperature and 2 vacuum, all on
    ''' upPic. recEventGraph draws on LowPic.
    ''' </summary>
    Protected recEventGraph() As EventClass

    ''' <summary>
    ''' Marks the form active and leaves only the graph file menu visible on the host form;
    ''' LostFocus and Closing undo this while mFlag is set.
    ''' </summary>
    Private Sub FmChart_rec_Activated( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles Me.Activated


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

    ''' <summary>
    ''' Clears this form's public flags, re-enables the host's test and program-file menus, lets the
    ''' host open new forms, and clears StaRFlg last.
    ''' </summary>
    Private Sub FmChart_rec_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        gbShowForm = False
        gbThisFormFlag = False
        With MDI_hostForm
            .TestToolStripMenuItem.Enabled = True     'テストメニューへ戻る
            .プログラムファイルToolStripMenuItem.Enabled = True
            .NewForm_True()                 'New Formの表示許可
        End With
        StaRFlg = False
    End Sub

    ''' <summary>
    ''' Brings back the host's normal menus. The mFlag check keeps this from repeating until the
    ''' next Activated.
    ''' </summary>
    Private Sub FmChart_rec_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

        If mFlag = True Then
            mFlag = False
            With MDI_hostForm
                .graphFileMenu.Visible = False
                .FileMenu.Visible = True
                .電気炉pToolStripMenuItem.Visible = True
                .編集EToolStripMenuItem.Visible = True
                .GurafuToolStripMenuItem.Visible = True
                .HelpMenu.Visible = True
            End With

        End If
    End Sub

    Private SetFile As String

    ''' <summary>
    ''' Load makes 11 slots and fills 0 to 9; Label writes slots 0 to 6.
    ''' </summary>
    Dim pLabDisp() As Label
    'データ表示ラベル（合計時間 ～ 表示エラー）
    Dim pLabEVobj() As Label ' イベントラベル（大気解放～連動イベント動作中）

    ''' <summary>
    ''' Current scale value, set by TimSB and by CmbTime_TextChanged.
    ''' </summary>
    Dim pScrWidth As Integer

    ''' <summary>
    ''' Whole run hours as text. Scr_kan writes it and Scrol_Hi reads it, so Scr_kan has to run
    ''' first.
    ''' </summary>
    Private cbar As String

    ''' <summary>
    ''' Sets up everything the redraw needs: it loads data, fills the combo and picks its default,
    ''' and computes totalh and ChartRight. It then creates three ChartClass objects for upPic and
    ''' three EventClass objects for LowPic with those values. Graph_Reset only re-initializes these
    ''' objects and never creates them, so they must exist before any redraw.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        gbThisFormFlag = True
        gbShowForm = False
        ' ReDim without Preserve discards earlier contents, so recEvent and stEventData start
        ' empty before cumu_data runs.
        ReDim recEvent(MAX_MEMORY, KINDMAX)
        ReDim stEventData(200, 6)
        ' Four slots are made; the loop below fills indexes 0 to 2.
        ReDim recTempData(3)

        ' cumu_data returns at once if gCommInitFlag is already set.
        cumu_data()                                     '初期設定

        Dim wk1 As Long
        Dim wk2 As Integer

        ' Run length in whole minutes. CmbT_Item offers scales by this value, while TimSB reads
        ' gTotalSecond directly.
        wk1 = gTotalSecond \ 60
        CmbT_Item(wk1)                                  '区分数に応じたコンボボックスの表示変更
        ' Setting the combo text inside TimSB raises CmbTime_TextChanged whenever the text
        ' changes, which lays the charts out again and arms PlayTimer.
        TimSB()
        ' Scr_kan sets totalh, cbar and ChartRight, and Scrol_Hi reads cbar and totalh to
        ' recompute ChartRight, so these two keep this order.
        Scr_kan()                                       '全体画面のコントロール
        Scrol_Hi()                                      '(00.04.24更新)
        Label()

        '----------------------------------------
        ' チャートクラスのオブジェクト作成
        '----------------------------------------

        For wk2 = 0 To 2
            ' initialize binds the object to upPic. initial_set receives the plot origin, the
            ' right edge, the column width, the axis hours and the scale text; 11 here and 5 for
            ' the event objects are passed as given.
            recTempData(wk2) = New ChartClass
            recTempData(wk2).initialize(upPic)                          '追加（00.06.21)
            recTempData(wk2).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)  '全体画面のグラフスパン設定(00/10/18)
        Next wk2
        ' Graph_ten draws through index 0, Rec_Graph_ten through index 1 and Rec_Graph_ten3
        ' through index 2, matching these kinds.
        recTempData(0).pChartKinds = ChartClass.eGraphKinds.e設定温度
        recTempData(1).pChartKinds = ChartClass.eGraphKinds.eプロセス温度
        recTempData(2).pChartKinds = ChartClass.eGraphKinds.e真空値

        '----------------------------------------
        ' イベントクラスのオブジェクト作成
        '----------------------------------------
        ReDim recEventGraph(ENDOCLASS)
        ' ENDOCLASS + 1 objects. The Graph_*Out routines draw through index 0 and the
        ' Rec_Graph_*Onten routines through index 1.
        For wk2 = 0 To ENDOCLASS
            recEventGraph(wk2) = New EventClass
            recEventGraph(wk2).initialize(LowPic)                          '追加（00.06.21)
            recEventGraph(wk2).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
        Next wk2
        '----------------------------------------

        cmbBoxNoFoucus()    ' コンボボックスのフォーカス解除

    End Sub

    ''' <summary>
    ''' Runs after the constructor. It wires the label arrays, forces a fresh data load by clearing
    ''' gCommInitFlag, then repeats the scale and layout setup and draws the time labels.
    ''' </summary>
    Private Sub FmChart_rec_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles MyBase.Load

        '00.04.20、
        gbThisFormFlag = True
        Reset()

        ' Eleven and seven slots are made; 0 to 9 and 0 to 5 are filled below.
        ReDim pLabDisp(10)
        'データ表示ラベル（合計時間 ～ 表示エラー）
        ReDim pLabEVobj(6)
        'イベントラベル（大気解放～連動イベント動作中）
        gbShowForm = True


        pLabDisp(0) = Lab合計時間
        pLabDisp(1) = Lab経過時間
        pLabDisp(2) = LabPatNo
        pLabDisp(3) = LabSegNo
        pLabDisp(4) = Lab設定温度
        pLabDisp(5) = Lab現温度
        pLabDisp(6) = LabVac
        pLabDisp(7) = Lab運転
        pLabDisp(8) = LabAT
        pLabDisp(9) = LabSS待ち

        'イベントラベル
        pLabEVobj(0) = Lab1
        pLabEVobj(1) = Lab2
        pLabEVobj(2) = Lab3
        pLabEVobj(3) = Lab4
        pLabEVobj(4) = Lab5
        pLabEVobj(5) = Lab6


        ' Clearing the flag makes the next cumu_data load data even if the constructor's call
        ' already set it.
        gCommInitFlag = False

        cumu_data()                                     '初期設定

        Dim wk As Long
        wk = gTotalSecond \ 60

        CmbT_Item(wk)                                   '区分数に応じたコンボボックスの表示変更
        TimSB()
        Scr_kan()                                       '全体画面のコントロール
        ' TimA reads LowPic.Width, which Scr_kan has just set.
        TimA()                                          '中段・再生画面の管理
        Scrol_Hi()                                      '(00.04.24更新)
        TxtSc_mid()                                      '(00.04.24更新)

    End Sub

    ''' <summary>
    ''' Refreshes the display for a recorded file chosen on the host. It resets the scroll bar,
    ''' recomputes ChartRight, redraws time labels, shows the file name and refreshes the value
    ''' labels. It neither reloads data nor runs Scr_kan, so the totalh from the last Scr_kan run is
    ''' kept.
    ''' </summary>
    Public Sub LabFileTxt()

        TimA()                                          '中段・再生画面の管理
        Scrol_Hi()                                      '(00.04.24更新)
        TxtSc_mid()                                     '(00.04.24更新)

        cmbBoxNoFoucus()    ' コンボボックスのフォーカス解除
        ' With SSEflg False, a later cumu_data that finds no records shows its message box.
        SSEflg = False
        ' Only the file-name part of the host's recPlayFileName is shown.
        LabFileName.Text = "ファイル名：" & Path.GetFileName(MDI_hostForm.recPlayFileName)
        Label()                                   'グラフ部最右上の４つのカレント値ラベル設定(00.06.02)

    End Sub
    ''' <summary>
    ''' Picks the default scale: the smallest listed v with gTotalSecond ≤ v × 3600, or 10000 when
    ''' none fits. For example, 10000 s is above 7200 and at most 18000, so "5" is chosen. It then
    ''' sets the scroll bar range to 0..v.
    ''' </summary>
    Sub TimSB()
        ' Each inner test uses v × 3600 + 1 for the next smaller v. Runs from 18000001 s upward
        ' reach "10000" through either of the two outer branches.
        If gTotalSecond < 35994001 Then
            If gTotalSecond < 18000001 Then
                If gTotalSecond < 7200001 Then
                    If gTotalSecond < 3600001 Then
                        If gTotalSecond < 1800001 Then
                            If gTotalSecond < 720001 Then
                                If gTotalSecond < 360001 Then
                                    If gTotalSecond < 180001 Then
                                        If gTotalSecond < 72001 Then
                                            If gTotalSecond < 36001 Then
                                                If gTotalSecond < 18001 Then
                                                    If gTotalSecond < 7201 Then
                                                        If gTotalSecond < 3601 Then
                                                            CmbTime.Text = t13
                                                        Else
                                                            CmbTime.Text = t12
                                                        End If
                                                    Else
                                                        CmbTime.Text = t11
                                                    End If
                                                Else
                                                    CmbTime.Text = t10
                                                End If
                                            Else
                                                CmbTime.Text = t9
                                            End If
                                        Else
                                            CmbTime.Text = t8
                                        End If
                                    Else
                                        CmbTime.Text = t7
                                    End If
                                Else
                                    CmbTime.Text = t6
                                End If
                            Else
                                CmbTime.Text = t5
                            End If
                        Else
                            CmbTime.Text = t4
                        End If
                    Else
                        CmbTime.Text = t3
                    End If
                Else
                    CmbTime.Text = t2
                End If
            Else
                CmbTime.Text = t1
            End If
        Else
            CmbTime.Text = t1
        End If
        pScrWidth = CInt(CmbTime.Text)

        Dim s As HScrollBar = TimeScrollBar

        s.Minimum = 0
        s.Maximum = CInt(CmbTime.Text)
        ' With LargeChange v + 1 over a 0..v range the thumb fills the whole track, so the bar
        ' cannot move off 0 until TimA replaces these values.
        s.SmallChange = pScrWidth + 1
        s.LargeChange = pScrWidth + 1
        s.Value = 0

    End Sub
    ''' <summary>
    ''' Rounds the run length up to an axis length totalh that suits the selected scale v, then
    ''' sizes upPic, PicMid and LowPic and sets ChartRight. c14 holds one axis step when the run is
    ''' longer than one step and is not an exact listed multiple of the step, and 0 otherwise. Each
    ''' branch adds it in its own way, as traced below.
    ''' </summary>
    Sub Scr_kan()
        Dim c1 As Integer               'コンボボックスの値（Val)
        Dim c2 As String                '全時間の桁数（String)
        Dim c3 As Integer               'データーの文字数
        Dim wc() As String              'データー文字列を．で区切る
        Dim c4 As Integer               'データーの少数文字数
        Dim c5 As Integer               'データーの整数部
        Dim c7 As String
        Dim c14 As Integer              '右マージンの余りを判断
        Dim c10 As Integer              '全時間．　＋　区分数*58
        Dim cf As Boolean = False
        Dim c12 As Double = 1.1111F     '全時間の分表示
        Dim c13 As String
        Dim staW As Integer
        Dim c11 As Integer
        Dim axisHours As Integer
        Dim picWidth As Integer

        ' The scale value v; each branch below handles one v, and 10000 takes a fixed axis.
        c1 = CInt(CmbTime.Text)  '(00.05.23)
        staW = 60 * 60

        ' Both are integer divisions, so c12 holds whole hours with the remainder dropped; 9000 s
        ' gives 150 and then 2.
        c12 = gTotalSecond \ 60          '全時間を分に
        c12 = c12 \ 60             '全時間を時間に

        c3 = CStr(c12).Length           '全時間の文字数
        wc = Split(CStr(c12), ".")      '.で区切られた
        c5 = wc(0).Length               '整数部の文字数
        If c3 > c5 Then
            c4 = wc(1).Length
            c7 = wc(1).Substring(0, c4 - c4 + 1)
            c13 = wc(0) + "." + c7
            cf = True
        Else
            c13 = wc(0)

        End If

        ' cbar holds the same whole hours as text, and c2, its digit count as text, selects the
        ' digit-count cases in the branches below.
        cbar = CStr(gTotalSecond \ 60 \ 60)

        c2 = CStr(cbar.Length)          '全時間の桁数
        ' Mid starting at position Length takes the last character, the ones digit: "37" gives 7.
        c5 = CInt(Mid(cbar, CInt(c2)))  '1の位取得

        ' The distance to the next multiple of ten: a ones digit of 7 gives 3, and 0 gives 10,
        ' which is then reset to 0.
        amari = 10 - c5
        If amari = 10 Then amari = 0

        ' When cf is False, c10 is the whole hour count taken from cbar.
        If cf = True Then
            c10 = CInt(c13) + 1
        Else
            c10 = CInt(cbar)
        End If

        ' Scale 1 steps by one hour. Runs up to 3600 s keep c14 at 0. Longer runs up to 50 h add 1
        ' unless they are an exact whole hour: 9000 s gives c10 = 2 plus 1, so 3.
        If c1 = 1 Then  '5時間
            If gTotalSecond < 3601 Then
                c14 = 0
            ElseIf gTotalSecond < 180001 Then
                ' Runs over 180000 s leave c14 at 0. CmbT_Item offers "1" only up to 3000 minutes,
                ' which is the same 180000 s.
                Select Case gTotalSecond
                    Case staW * 2, staW * 3, staW * 4, staW * 5, staW * 6, staW * 7, staW * 8, staW * 9, staW * 10,
                         staW * 11, staW * 12, staW * 13, staW * 14, staW * 15, staW * 16, staW * 17, staW * 18, staW * 19, staW * 20,
                         staW * 21, staW * 22, staW * 23, staW * 24, staW * 25, staW * 26, staW * 27, staW * 28, staW * 29, staW * 30,
                         staW * 31, staW * 32, staW * 33, staW * 34, staW * 35, staW * 36, staW * 37, staW * 38, staW * 39, staW * 40,
                         staW * 41, staW * 42, staW * 43, staW * 44, staW * 45, staW * 46, staW * 47, staW * 48, staW * 49, staW * 50
                        c14 = 0
                    Case Else
                        c14 = 1
                End Select
            End If
            axisHours = c10 + c14
        ElseIf c1 = 2 Then   '１０時間
            ' Scale 2 rounds up to an even hour count. An odd c10 gets 1, and an even one gets
            ' c14, which is 2 unless the run is an exact multiple of 7200 s. So 9000 s gives 2 + 2
            ' = 4, 11000 s gives 3 + 1 = 4, and 14400 s stays 4.
            If gTotalSecond < 7201 Then
                c14 = 0
            ElseIf gTotalSecond < 360001 Then
                Select Case gTotalSecond
                    Case 14400, 21600, 28800, 36000, 43200, 50400, 57600, 64800, 72000, 79200, 86400,
                         93600, 100800, 108000, 115200, 122400, 129600, 136800, 144000, 151200, 158400,
                         165600, 172800, 180000, 187200, 194400, 201600, 208800, 216000, 223200, 230400, 237600, 244800,
                         252000, 259200, 266400, 273600, 280800, 288000, 295200, 302400, 309600, 316800,
                         324000, 331200, 338400, 345600, 352800, 360000
                        c14 = 0
                    Case Else
                        c14 = 2
                End Select
            End If
            ' c5 becomes the ones digit of c10; a one-digit count is its own ones digit.
            Select Case c2
                Case "1"
                    c5 = c10
                Case "2"
                    c3 = CStr(c10).Length
                    c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                Case "3"
                    c3 = CStr(c10).Length
                    c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
            End Select
            Select Case c5
                Case 1, 3, 5, 7, 9
                    axisHours = c10 + 1
                Case Else
                    axisHours = c10 + c14
            End Select

        ElseIf c1 = 5 Then    '５０時間
            ' Scale 5 rounds up to a multiple of five from the ones digit: 1 or 6 add 4, and so on
            ' down to 4 or 9, which add 1. A digit of 0 or 5 adds c14, which is 5 unless the run
            ' is an exact multiple of 5 h. So 84600 s (23 h) gives 25, 90000 s stays 25, and 90600
            ' s gives 30.
            If gTotalSecond < staW * 5 + 1 Then
                c14 = 0
            ElseIf gTotalSecond < 900001 Then
                Select Case gTotalSecond
                    Case staW * 10, staW * 15, staW * 20, staW * 25, staW * 30, staW * 35, staW * 40, staW * 45, staW * 50,
                         staW * 55, staW * 60, staW * 65, staW * 70, staW * 75, staW * 80, staW * 85, staW * 90, staW * 95,
                         staW * 100, staW * 105, staW * 110, staW * 115, staW * 120, staW * 125, staW * 130, staW * 135,
                         staW * 140, staW * 145, staW * 150, staW * 155, staW * 160, staW * 165, staW * 170, staW * 175,
                         staW * 180, staW * 185, staW * 190, staW * 195, staW * 200, staW * 205, staW * 210, staW * 215,
                         staW * 220, staW * 225, staW * 230, staW * 235, staW * 240, staW * 245, staW * 250
                        c14 = 0
                    Case Else
                        c14 = 5
                End Select
            End If
            Select Case c2
                Case "1"
                    c5 = c10
                Case "2"
                    c3 = CStr(c10).Length
                    c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                Case "3"
                    c3 = CStr(c10).Length
                    c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
            End Select
            Select Case c5
                Case 1, 6
                    axisHours = c10 + 4
                Case 2, 7
                    axisHours = c10 + 3
                Case 3, 8
                    axisHours = c10 + 2
                Case 4, 9
                    axisHours = c10 + 1
                Case Else
                    axisHours = c10 + c14
            End Select

        ElseIf c1 = 10 Then   '１００時間
            ' Scale 10 adds amari to reach a multiple of ten, and two- and three-digit counts also
            ' add c14, which is 10 unless the run is an exact listed multiple of 10 h. So 37 h 20
            ' min gives 37 + 3 + 10 = 50, exactly 40 h gives 40, and 7 h 30 min gives 7 + 3 = 10.
            If gTotalSecond < staW * 10 + 1 Then
                c14 = 0
            ElseIf gTotalSecond < 1764001 Then
                Select Case gTotalSecond
                    Case staW * 20, staW * 30, staW * 40, staW * 50, staW * 60, staW * 70, staW * 80, staW * 90, staW * 100,
                         staW * 110, staW * 120, staW * 130, staW * 140, staW * 150, staW * 160, staW * 170, staW * 180,
                         staW * 190, staW * 200, staW * 210, staW * 220, staW * 230, staW * 240, staW * 250, staW * 260,
                         staW * 270, staW * 280, staW * 290, staW * 300, staW * 310, staW * 320, staW * 330, staW * 340,
                         staW * 350, staW * 360, staW * 370, staW * 380, staW * 390, staW * 400, staW * 410, staW * 420,
                         staW * 430, staW * 440, staW * 450, staW * 460, staW * 470, staW * 480, staW * 490
                        c14 = 0
                    Case Else
                        c14 = 10
                End Select
            End If
            If cf = True Then     '102344×59秒を分（最大表示分より大きい）
                c3 = CStr(c10).Length
                c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                amari = 10 - c5
                If amari = 10 Then amari = 0
            End If
            Select Case c2
                Case "1"
                    axisHours = c10 + amari     '68-（59-52）
                Case "2"
                    axisHours = c10 + amari + c14

                Case "3"
                    axisHours = c10 + amari + c14
            End Select

        ElseIf c1 = 20 Then   '２００時間
            ' Scale 20 takes c11, the next multiple of ten, and adds 20 when the count already sat
            ' on a multiple of 20 and the run has a remainder. A c11 / 20 printed longer than two
            ' characters, such as "1.5", marks an odd multiple of ten, which gets 10 more. So 37 h
            ' 20 min gives 40, 50 h 10 min gives "2.5" and so 60, and 40 h 10 min gives 40 + 20 =
            ' 60.
            If gTotalSecond < staW * 20 + 1 Then
                c14 = 0
            ElseIf gTotalSecond < 3528001 Then
                Select Case gTotalSecond
                    Case staW * 40, staW * 60, staW * 80, staW * 100, staW * 120, staW * 140, staW * 160, staW * 180,
                         staW * 200, staW * 220, staW * 240, staW * 260, staW * 280, staW * 300, staW * 320, staW * 340,
                         staW * 360, staW * 380, staW * 400, staW * 420, staW * 440, staW * 460, staW * 480, staW * 500,
                         staW * 520, staW * 540, staW * 560, staW * 580, staW * 600, staW * 620, staW * 640, staW * 660,
                         staW * 680, staW * 700, staW * 720, staW * 740, staW * 760, staW * 780, staW * 800, staW * 820,
                         staW * 840, staW * 860, staW * 880, staW * 900, staW * 920, staW * 940, staW * 960, staW * 980
                        c14 = 0
                    Case Else
                        c14 = 20
                End Select
            End If
            If cf = True Then
                c3 = CStr(c10).Length
                c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                amari = 10 - c5
                If amari = 10 Then amari = 0

            End If
            c11 = c10 + amari
            If c14 = 20 And amari = 0 Then
                Select Case c11
                    Case 20, 40, 60, 80, 100, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300, 320, 340, 360, 380, 400, 420, 440, 460, 480, 500,
                         520, 540, 560, 580, 600, 620, 640, 660, 680, 700, 720, 740, 760, 780, 800, 820, 840, 860, 880, 900, 920, 940,
                         960, 980
                        c11 = c11 + c14                                                     '(00.06.21条件追加）
                End Select
            End If
            c12 = CDbl(c11) / CDbl(c1)

            c13 = CStr(CStr(c12).Length)      '文字列の文字数

            If CDbl(c13) > 2 Then
                axisHours = c11 + 10
            Else
                axisHours = c11
            End If

        ElseIf c1 = 50 Then    '５００時間
            ' Scale 50 treats one- and two-digit hour counts by whether c11/50 exceeds 1, ending at
            ' 50 or 100 (0 h stays 0). Three- and four-digit counts use the last two digits of c11
            ' to step up to the next multiple of 50. Example: 37 h gives c11 = 40 and 0.8, so 50;
            ' 123 h gives c11 = 130, last two digits 30, so 150.
            If gTotalSecond < staW * 50 + 1 Then
                c14 = 0
            ElseIf gTotalSecond < 8640001 Then
                ' c14 is 50 unless the run is an exact multiple of 50 h up to 2400 h. It only
                ' counts when c11 already sits on a multiple of 50 with amari 0, which then moves
                ' up a full step: 150 h 10 min gives 200.
                Select Case gTotalSecond
                    Case staW * 50, staW * 100, staW * 150, staW * 200, staW * 250, staW * 300, staW * 350, staW * 400,
                         staW * 450, staW * 500, staW * 550, staW * 600, staW * 650, staW * 700, staW * 750, staW * 800,
                         staW * 850, staW * 900, staW * 950, staW * 1000, staW * 1050, staW * 1100, staW * 1150, staW * 1200,
                         staW * 1250, staW * 1300, staW * 1350, staW * 1400, staW * 1450, staW * 1500, staW * 1550, staW * 1600,
                         staW * 1650, staW * 1700, staW * 1750, staW * 1800, staW * 1850, staW * 1900, staW * 1950, staW * 2000,
                         staW * 2050, staW * 2100, staW * 2150, staW * 2200, staW * 2250, staW * 2300, staW * 2350, staW * 2400
                        c14 = 0
                    Case Else
                        c14 = 50
                End Select
            End If
            If cf = True Then
                c3 = CStr(c10).Length
                c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                amari = 10 - c5
                If amari = 10 Then amari = 0
            End If
            If c2 = "1" OrElse c2 = "2" Then
                c11 = c10 + amari

                c12 = CDbl(c11) / CDbl(c1)

                c13 = CStr(CStr(c12).Length)      '文字列の文字数

                If CInt(c13) > 2 Then
                    If c12 > 1 Then
                        axisHours = 100
                    Else
                        axisHours = 50
                    End If
                Else

                    If c14 = 50 And amari = 0 Then
                        axisHours = c11 + c14
                    Else
                        axisHours = c11
                    End If
                End If

            ElseIf c2 = "3" OrElse c2 = "4" Then
                c11 = c10 + amari

                c13 = CStr(CStr(c11).Length)      '文字列の文字数
                ' Mid from Length − 1 takes the last two digits, e.g. 130 gives 30; c11 ends in 0
                ' because amari took it to a multiple of ten.
                c5 = CInt(Mid(CStr(c11), CInt(CDbl(c13) - 1)))
                Select Case c5
                    Case 10, 60
                        axisHours = c11 + 40
                    Case 20, 70
                        axisHours = c11 + 30
                    Case 30, 80
                        axisHours = c11 + 20
                    Case 40, 90
                        axisHours = c11 + 10
                    Case 0, 50
                        axisHours = c11 + c14
                End Select
            End If

        ElseIf c1 = 100 Then   '１０００時間
            ' Scale 100 always ends one- and two-digit hour counts at 100 (0 h stays 0). Larger
            ' counts step up to the next multiple of 100. A count already on a hundred gets 100 more
            ' unless the run is an exact listed multiple. Example: 437 h gives 440, then 500.
            If gTotalSecond < staW * 100 + 1 Then
                c14 = 0
            ElseIf gTotalSecond < 17640001 Then
                Select Case gTotalSecond
                    Case staW * 100, staW * 200, staW * 300, staW * 400, staW * 500, staW * 600, staW * 700, staW * 800,
                         staW * 900, staW * 1000, staW * 1100, staW * 1200, staW * 1300, staW * 1400, staW * 1500, staW * 1600,
                         staW * 1700, staW * 1800, staW * 1900, staW * 2000, staW * 2100, staW * 2200, staW * 2300, staW * 2400,
                         staW * 2500, staW * 2600, staW * 2700, staW * 2800, staW * 2900, staW * 3000, staW * 3100, staW * 3200,
                         staW * 3300, staW * 3400, staW * 3500, staW * 3600, staW * 3700, staW * 3800, staW * 3900, staW * 4000,
                         staW * 4100, staW * 4200, staW * 4300, staW * 4400, staW * 4500, staW * 4600, staW * 4700, staW * 4800,
                         staW * 4900
                        c14 = 0
                    Case Else
                        c14 = 100
                End Select
            End If
            If cf = True Then
                c3 = CStr(c10).Length
                c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                amari = 10 - c5
                If amari = 10 Then amari = 0
            End If

            If c2 = "1" OrElse c2 = "2" Then
                c11 = c10 + amari

                ' The ratio is passed through text. A result printed longer than two characters,
                ' such as "0.4", is fractional and gives 100, while "0" or "1" keeps c11.
                c12 = CDbl(CStr(CDbl(c11) / CDbl(c1)))

                c13 = CStr(CStr(c12).Length)      '文字列の文字数

                If CInt(c13) > 2 Then
                    axisHours = 100
                Else
                    If c14 = 100 And amari = 0 Then
                        axisHours = c11 + c14
                    Else
                        axisHours = c11
                    End If
                End If

            ElseIf c2 = "3" OrElse c2 = "4" Then
                c11 = c10 + amari

                c13 = CStr(CStr(c11).Length)      '文字列の文字数
                c5 = CInt(Mid(CStr(c11), CInt(CDbl(c13) - 1)))
                Select Case c5
                    Case 10
                        axisHours = c11 + 90
                    Case 20
                        axisHours = c11 + 80
                    Case 30
                        axisHours = c11 + 70
                    Case 40
                        axisHours = c11 + 60
                    Case 50
                        axisHours = c11 + 50
                    Case 60
                        axisHours = c11 + 40
                    Case 70
                        axisHours = c11 + 30
                    Case 80
                        axisHours = c11 + 20
                    Case 90
                        axisHours = c11 + 10
                    Case 0
                        axisHours = c11 + c14
                End Select
            End If
        ElseIf c1 = 10000 Then       '10000時間以上
            ' Scale 10000 uses a fixed 10000 h axis. At 660 / 10000 pixels per hour that is 660
            ' pixels, so the pictures get 715 and ChartRight 690.
            axisHours = 10000
        Else
            ' Scales 200 to 5000 first set c14, which is the full step unless the run is an exact
            ' listed multiple of it (for 500 from 1000 h, for 1000 from 2000 h, for 2000 at 4000,
            ' 6000 or 8000 h). Runs up to one step keep c14 at 0.
            If c1 = 200 Then      '２０００時間
                If gTotalSecond < staW * 200 + 1 Then
                    c14 = 0
                ElseIf gTotalSecond < 35280001 Then
                    Select Case gTotalSecond
                        Case staW * 200, staW * 400, staW * 600, staW * 800, staW * 1000, staW * 1200, staW * 1400,
                             staW * 1600, staW * 1800, staW * 2000, staW * 2200, staW * 2400, staW * 2600, staW * 2800,
                             staW * 3000, staW * 3200, staW * 3400, staW * 3600, staW * 3800, staW * 4000, staW * 4200,
                             staW * 4400, staW * 4600, staW * 4800, staW * 5000, staW * 5200, staW * 5400, staW * 5600,
                             staW * 5800, staW * 6000, staW * 6200, staW * 6400, staW * 6600, staW * 6800, staW * 7000,
                             staW * 7200, staW * 7400, staW * 7600, staW * 7800, staW * 8000, staW * 8200, staW * 8400,
                             staW * 8600, staW * 8800, staW * 9000, staW * 9200, staW * 9400, staW * 9600, staW * 9800
                            c14 = 0
                        Case Else
                            c14 = 200
                    End Select
                End If
            ElseIf c1 = 500 Then ' ５０００時間
                If gTotalSecond < staW * 500 + 1 Then
                    c14 = 0
                ElseIf gTotalSecond < 35994001 Then
                    Select Case gTotalSecond
                        Case staW * 1000, staW * 1500, staW * 2000, staW * 2500, staW * 3000, staW * 3500, staW * 4000,
                             staW * 4500, staW * 5000, staW * 5500, staW * 6000, staW * 6500, staW * 7000, staW * 7500,
                             staW * 8000, staW * 8500, staW * 9000, staW * 9500
                            c14 = 0
                        Case Else
                            c14 = 500
                    End Select
                End If
            ElseIf c1 = 1000 Then       '１００００時間
                If gTotalSecond < staW * 1000 + 1 Then
                    c14 = 0
                ElseIf gTotalSecond < 35994001 Then
                    Select Case gTotalSecond
                        Case staW * 2000, staW * 3000, staW * 4000, staW * 5000, staW * 6000, staW * 7000, staW * 8000,
                             staW * 9000
                            c14 = 0
                        Case Else
                            c14 = 1000

                    End Select
                End If
            ElseIf c1 = 2000 Then   '２００００時間
                If gTotalSecond < staW * 2000 + 1 Then
                    c14 = 0
                ElseIf gTotalSecond < 35994001 Then
                    Select Case gTotalSecond
                        Case staW * 4000, staW * 6000, staW * 8000
                            c14 = 0
                        Case Else
                            c14 = 2000
                    End Select
                End If
            ElseIf c1 = 5000 Then
                If gTotalSecond < staW * 5000 + 1 Then
                    c14 = 0

                ElseIf gTotalSecond < 35994001 Then
                    Select Case gTotalSecond
                        Case staW * 5000
                            c14 = 0
                        Case Else
                            c14 = 5000
                    End Select
                End If
            End If
            If cf = True Then
                c3 = CStr(c10).Length
                c5 = CInt(Mid(CStr(c10), c3))  '文字列の１桁目を数値化
                amari = 10 - c5
                If amari = 10 Then amari = 0
            End If

            ' All five scales bring the hours to the next multiple of ten (c11), then use its last
            ' two digits to reach the next multiple of one hundred with no extra step; 437 h gives
            ' 440 and then 500.
            c11 = c10 + amari
            c13 = CStr(CStr(c11).Length)      '文字列の文字数
            ' A one-digit c11 (0 h) is read whole.
            c5 = CInt(Mid(CStr(c11), Math.Max(CInt(CDbl(c13) - 1), 1)))   '文字列の下２桁を数値化
            Select Case c5
                Case 10
                    axisHours = c11 + 90
                Case 20
                    axisHours = c11 + 80
                Case 30
                    axisHours = c11 + 70
                Case 40
                    axisHours = c11 + 60
                Case 50
                    axisHours = c11 + 50
                Case 60
                    axisHours = c11 + 40
                Case 70
                    axisHours = c11 + 30
                Case 80
                    axisHours = c11 + 20
                Case 90
                    axisHours = c11 + 10
                Case 0
                    axisHours = c11
            End Select
            c13 = CStr(CStr(axisHours).Length)        '文字列の文字数
            ' For 200, an odd leading (three digits) or hundreds (four digits) digit adds 100 to
            ' reach an even hundred; an even one takes c14 when the whole hours already sit on it.
            ' Example: 437 h gives 440, then 500, then 600; 1437 h gives 1600; 400 h 10 min gives
            ' 600.
            If c1 = 200 Then
                If c2 = "3" Then
                    If CDbl(c13) < 4 Then
                        c7 = CStr(axisHours).Substring(0, 1)
                        Select Case c7
                            Case 1, 3, 5, 7, 9

                                axisHours = axisHours + 100
                            Case 0, 2, 4, 6, 8

                                If c14 = 200 And axisHours = c10 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                ElseIf c2 = "4" Then
                    If CDbl(c13) < 5 Then
                        c7 = CStr(axisHours).Substring(1, 1)
                        Select Case c7
                            Case 1, 3, 5, 7, 9
                                axisHours = axisHours + 100
                            Case 0, 2, 4, 6, 8
                                If c14 = 200 And axisHours = c10 Then
                                    axisHours = axisHours + c14
                                End If

                        End Select
                    End If
                End If
            ElseIf c1 = 500 Then
                ' For 500, the leading digit of a three-digit value, or the hundreds digit of a
                ' four-digit one, lifts it to the next multiple of 500. A 0 or 5 there adds c14
                ' when amari is 0. So 437 h gives 500, and 1230 h gives 1300 and then 1500.
                If c2 = "3" Then
                    If CDbl(c13) < 4 Then
                        c7 = CStr(axisHours).Substring(0, 1)
                        Select Case c7
                            Case 1, 6
                                axisHours = axisHours + 400
                            Case 2, 7
                                axisHours = axisHours + 300
                            Case 3, 8
                                axisHours = axisHours + 200
                            Case 4, 9
                                axisHours = axisHours + 100
                            Case 0, 5
                                If c14 = 500 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                ElseIf c2 = "4" Then
                    If CDbl(c13) < 5 Then
                        c7 = CStr(axisHours).Substring(1, 1)
                        Select Case c7
                            Case 1, 6
                                axisHours = axisHours + 400
                            Case 2, 7
                                axisHours = axisHours + 300
                            Case 3, 8
                                axisHours = axisHours + 200
                            Case 4, 9
                                axisHours = axisHours + 100
                            Case 0, 5
                                If c14 = 500 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                End If
            ElseIf c1 = 1000 Then
                ' For 1000, a three-digit value from 500 to 900 is lifted to 1000, and a
                ' four-digit value goes from its hundreds digit to the next thousand; a 0 digit
                ' adds c14 when amari is 0. So 437 h gives 500 and then 1000, and 2437 h gives
                ' 2500 and then 3000.
                If c2 = "3" Then
                    If CDbl(c13) < 4 Then
                        c7 = CStr(axisHours).Substring(0, 1)
                        Select Case c7
                            Case 5
                                axisHours = axisHours + 500
                            Case 6
                                axisHours = axisHours + 400
                            Case 7
                                axisHours = axisHours + 300
                            Case 8
                                axisHours = axisHours + 200
                            Case 9
                                axisHours = axisHours + 100
                            Case 0
                                If c14 = 1000 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                ElseIf c2 = "4" Then
                    If CDbl(c13) < 5 Then
                        c7 = CStr(axisHours).Substring(1, 1)
                        Select Case c7
                            Case 1
                                axisHours = axisHours + 900
                            Case 2
                                axisHours = axisHours + 800
                            Case 3
                                axisHours = axisHours + 700
                            Case 4
                                axisHours = axisHours + 600
                            Case 5
                                axisHours = axisHours + 500
                            Case 6
                                axisHours = axisHours + 400
                            Case 7
                                axisHours = axisHours + 300
                            Case 8
                                axisHours = axisHours + 200
                            Case 9
                                axisHours = axisHours + 100
                            Case 0
                                If c14 = 1000 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                End If
            ElseIf c1 = 2000 Then
                ' For 2000, the hundreds digit first brings the value to a whole thousand, then an
                ' odd thousands digit adds 1000. Example: 2437 h gives 2500, then 3000, then 4000;
                ' 300 h (read as 0300) gives 1000, then 2000.
                If CDbl(c13) < 5 Then
                    c7 = CStr(axisHours).PadLeft(4, "0"c).Substring(1, 1)
                    Select Case c7
                        Case 1
                            axisHours = axisHours + 900
                        Case 2
                            axisHours = axisHours + 800
                        Case 3
                            axisHours = axisHours + 700
                        Case 4
                            axisHours = axisHours + 600
                        Case 5
                            axisHours = axisHours + 500
                        Case 6
                            axisHours = axisHours + 400
                        Case 7
                            axisHours = axisHours + 300
                        Case 8
                            axisHours = axisHours + 200
                        Case 9
                            axisHours = axisHours + 100
                    End Select
                    c13 = CStr(CStr(axisHours).Length)        '文字列の文字数
                    If CDbl(c13) < 5 Then
                        c7 = CStr(axisHours).Substring(0, 1)
                        Select Case c7
                            Case 1, 3, 5, 7, 9
                                axisHours = axisHours + 1000
                            Case 2, 4, 6, 8
                                If c14 = 2000 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                End If
            ElseIf c1 = 5000 Then
                ' For 5000, the same two passes reach a whole thousand and then a multiple of
                ' 5000. Example: 6200 h gives 7000, then 10000; 300 h gives 1000, then 5000.
                If CDbl(c13) < 5 Then
                    c7 = CStr(axisHours).PadLeft(4, "0"c).Substring(1, 1)
                    Select Case c7
                        Case 1
                            axisHours = axisHours + 900
                        Case 2
                            axisHours = axisHours + 800
                        Case 3
                            axisHours = axisHours + 700
                        Case 4
                            axisHours = axisHours + 600
                        Case 5
                            axisHours = axisHours + 500
                        Case 6
                            axisHours = axisHours + 400
                        Case 7
                            axisHours = axisHours + 300
                        Case 8
                            axisHours = axisHours + 200
                        Case 9
                            axisHours = axisHours + 100
                    End Select
                    c13 = CStr(CStr(axisHours).Length)        '文字列の文字数

                    If CDbl(c13) < 5 Then
                        c7 = CStr(axisHours).Substring(0, 1)
                        Select Case c7
                            Case 1, 6
                                axisHours = axisHours + 4000
                            Case 2, 7
                                axisHours = axisHours + 3000
                            Case 3, 8
                                axisHours = axisHours + 2000
                            Case 4, 9
                                axisHours = axisHours + 1000
                            Case 0, 5
                                If c14 = 5000 And amari = 0 Then
                                    axisHours = axisHours + c14
                                End If
                        End Select
                    End If
                End If
            End If

        End If
        ' totalh is also passed to every chart object's initial_set in New and in Graph_Reset.
        totalh = axisHours                      '区分数コントロール用

        '00.05.29  区分数が多くなると、グラフ画面の左横幅が画面幅を超えるため条件追加
        picWidth = CInt(totalh * Col / CSng(c1 / 10) + So)
        If picWidth < Page Then
            upPic.Width = P1
            PicMid.Width = P1
            LowPic.Width = P1
        Else
            upPic.Width = picWidth     'グラフ区間表示幅
            PicMid.Width = picWidth    '中段中央カーソル火表示幅
            LowPic.Width = picWidth    '下段区分数表示幅
        End If

        ' The same length plus ChartLeft (30) instead of So gives the plot's right end, with P2 as
        ' the floor; Scrol_Hi recomputes it afterwards.
        picWidth = CInt(totalh * Col / CSng(c1 / 10) + 30)
        If picWidth < Page Then
            ChartRight = P2
        Else
            ChartRight = picWidth     'グラフ区間表示幅
        End If
        cf = False

    End Sub
    ''' <summary>
    ''' Takes focus off the combo once a value is picked.
    ''' </summary>
    Private Sub CmbTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTime.SelectedIndexChanged
        Me.ActiveControl = Nothing
    End Sub

    Private Sub CmbTime_ContextMenuChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTime.ContextMenuChanged
        Me.ActiveControl = Nothing

    End Sub
    ''' <summary>
    ''' Moves focus to TextBox1 so the combo loses it; New, LabFileTxt and a click on the form call
    ''' this.
    ''' </summary>
    Public Sub cmbBoxNoFoucus()
        TextBox1.Select()
    End Sub
    Private Sub FmChart_rec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        cmbBoxNoFoucus()

    End Sub
    ''' <summary>
    ''' Fits the scroll bar to the current picture width and resets it to 0. For example, a
    ''' 700-pixel panel and a 1375-pixel LowPic give steps 63 and 634 and a Maximum of 1319, so the
    ''' bar reaches 1319 − 634 + 1 = 686. It reads LowPic.Width, so it has to follow Scr_kan.
    ''' </summary>
    Public Sub TimA()

        TimeScrollBar.Minimum = 0
        Scha = CInt((Lowpnl.Width - 66) / 10)
        TimeScrollBar.SmallChange = Scha

        Lcha = Lowpnl.Width - 66
        TimeScrollBar.LargeChange = Lcha

        TimeScrollBar.Maximum = LowPic.Width - 56
        TimeScrollBar.Value = 0
    End Sub

    ''' <summary>
    ''' Moves all three pictures left by the bar's new value so the curves, the labels and the event
    ''' bars stay aligned.
    ''' </summary>
    Private Sub TimeScrollBar_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TimeScrollBar.Scroll
        Dim currentTracX As Long

        currentTracX = e.NewValue
        upPic.Location = New Point(CInt(0 - currentTracX), 0)
        PicMid.Location = New Point(CInt(0 - currentTracX), 0)
        LowPic.Location = New Point(CInt(0 - currentTracX), 0)

    End Sub
    ''' <summary>
    ''' Recomputes ChartRight at Col / (v / 10) pixels per hour plus ChartLeft, with P2 as the
    ''' floor. It reads totalh, or cbar for short runs at scale 5, so it has to follow Scr_kan.
    ''' </summary>
    Private Sub Scrol_Hi()
        Dim Ti1 As Integer     '値
        Dim Ti2 As Integer     '数値

        ' With an empty combo text ChartRight is left as it was.
        If CmbTime.Text = "" Then

            Exit Sub
        End If

        Ti2 = CInt(CmbTime.Text)               'チェック4（選択した区分数）

        'フォームロード時にグラフ幅の設定
        If CDbl(cbar) <= 5 And Ti2 = 5 Then
            ' For runs of at most five whole hours at scale 5, the width comes from cbar at 66
            ' pixels per hour: 3 h gives 3 × 66 + 30 = 228, which is under Page, so P2 is used.
            If CmbTime.Text = "5" Then
                Ti1 = CInt(CDbl(cbar) * 66 + 30)

                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2       '00.05.22,690
                Else
                    ChartRight = Ti1
                End If

            Else
                Ti1 = CInt(CDbl(cbar) * Col / CSng(Ti2 / 10) + 30)

                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2
                Else
                    ChartRight = Ti1
                End If
            End If
        Else
            ' Scales 5, 2 and 1 use 2, 5 and 10 columns per hour, and other scales divide Col by v
            ' / 10. For example, totalh 4 at scale 2 gives 4 × 5 × 66 + 30 = 1350.
            If CmbTime.Text = "5" Then
                Ti1 = totalh * 2 * Col + 30

                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2         '00.05.22,690
                Else
                    ChartRight = Ti1
                End If
            ElseIf CmbTime.Text = "2" Then
                Ti1 = totalh * 5 * Col + 30
                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2
                Else
                    ChartRight = Ti1
                End If
            ElseIf CmbTime.Text = "1" Then
                Ti1 = totalh * 10 * Col + 30
                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2
                Else
                    ChartRight = Ti1
                End If
            Else
                Ti1 = CInt(totalh * Col / CSng(Ti2 / 10) + 30)
                If Ti1 < Page Then                                  '00.05.19、4912←Page（660未満の場合)
                    ChartRight = P2
                Else
                    ChartRight = Ti1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the hour labels along PicMid, one per Col column, label i showing i × v / 10 hours
    ''' and shifted within its column by its printed length. It draws through CreateGraphics, so the
    ''' control does not keep the text; the upPic and LowPic paint handlers call this again.
    ''' </summary>
    Private Sub TxtSc_mid()

        Dim tGraph As System.Drawing.Graphics

        tGraph = PicMid.CreateGraphics
        'フォント指定
        Dim font As New System.Drawing.Font _
        ("MS UI Gothic", 9)

        Dim bs As New SolidBrush _
        (Color.Black)
        Dim i As Integer = 0           '文字表示位置用FOR1行目
        Dim trig As Integer = 0        '文字表示位置用FOR2行目
        Dim st As Integer       'コンボボックスの値

        Dim kazu As Single
        Dim kazu1 As String
        Dim kazu2 As Integer

        ' With no scale selected, the drawing objects are released and nothing is drawn.
        If CmbTime.Text = "" Then
            tGraph.Dispose()
            font.Dispose()
            bs.Dispose()
            Exit Sub
        End If

        ' Scale 5 has two columns per hour, so it draws totalh × 2 + 1 labels in 0.5 h steps.
        If CmbTime.Text = "5" Then      '(00.03.30)
            st = CInt(CmbTime.Text)     '時間指定
            For i = 0 To (totalh * 2)
                kazu = CSng(i * st / 10)     'CSng() : Single型への変換
                ' The x offset follows the printed length. Under 10, "0.5" starts at Col × i + 23
                ' and "5" at + 26; under 100, "12.5" starts at + 19 and "15" at + 23. For example,
                ' i = 3 gives "1.5" at 221.
                If kazu < 10 Then

                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 1 Then
                        trig = Col * i + (1 * 20) + 3
                    Else
                        trig = Col * i + (8 * 3) + 2
                    End If
                ElseIf kazu < 100 Then
                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 2 Then
                        trig = Col * i + (6 * 3) + 1
                    Else
                        trig = Col * i + (1 * 20) + 3
                    End If
                ElseIf kazu < 1000 Then
                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 3 Then
                        trig = Col * i + (5 * 3) + 1
                    Else
                        trig = Col * i + (6 * 3) + 2
                    End If
                End If
                tGraph.DrawString(CStr(CSng(i * st / 10)), font, _
                bs, trig + 0, 6)      ' @区分の位置を表示

            Next i
        ElseIf CmbTime.Text = "2" Then     '(00.03.30)
            ' Scale 2 has five columns per hour, so labels step by 0.2 h.
            st = CInt(CmbTime.Text)     '時間指定
            For i = 0 To (totalh * 5)           '区分（表示あり）
                kazu = CSng(i * st / 10)     'CSng() : Single型への変換
                If kazu < 10 Then

                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 1 Then
                        trig = Col * i + (1 * 20) + 3
                    Else
                        trig = Col * i + (8 * 3) + 2
                    End If

                ElseIf kazu < 100 Then

                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 2 Then

                        trig = Col * i + (6 * 3) + 1
                    Else
                        trig = Col * i + (1 * 20) + 3
                    End If
                ElseIf kazu < 1000 Then
                    trig = Col * i + (5 * 4) + 0
                End If
                tGraph.DrawString(CStr(CSng(i * st / 10)), font, _
                bs, trig + 0, 6)      ' @区分の位置を表示

            Next i
        ElseIf CmbTime.Text = "1" Then     '(00.03.30)
            st = CInt(CmbTime.Text)     '時間指定

            ' For runs of at most an hour Scr_kan gives totalh of 0 or 1, so a fixed loop from 0
            ' to 10 labels one whole hour from 0 to 1.
            If gTotalSecond < 3601 Then '2004モードコピー
                For i = 0 To 10          '区分（表示あり）

                    kazu = CSng(i * st / 10)     'CSng() : Single型への変換
                    If kazu < 10 Then

                        kazu1 = CStr(CSng(i * st / 10))
                        kazu2 = kazu1.Length
                        If kazu2 > 1 Then
                            trig = Col * i + (1 * 20) + 3        '1桁の場合
                        Else
                            trig = Col * i + (8 * 3) + 2
                        End If

                    ElseIf kazu < 100 Then

                        kazu1 = CStr(CSng(i * st / 10))
                        kazu2 = kazu1.Length
                        If kazu2 > 2 Then
                            trig = Col * i + (6 * 3) + 1
                        Else
                            trig = Col * i + (1 * 20) + 3
                        End If

                    ElseIf kazu < 1000 Then

                        trig = Col * i + (6 * 3) + 2
                    End If
                    tGraph.DrawString(CStr(CSng(i * st / 10)), font, _
                    bs, trig + 0, 6)      ' @区分の位置を表示
                Next i
            Else

                ' Longer runs at scale 1 have ten columns per hour, with labels 0.1 h apart.
                For i = 0 To (totalh * 10)

                    kazu = CSng(i * st / 10)     'CSng() : Single型への変換
                    If kazu < 10 Then

                        kazu1 = CStr(CSng(i * st / 10))
                        kazu2 = kazu1.Length
                        If kazu2 > 1 Then
                            trig = Col * i + (1 * 20) + 3
                        Else
                            trig = Col * i + (8 * 3) + 2
                        End If

                    ElseIf kazu < 100 Then

                        kazu1 = CStr(CSng(i * st / 10))
                        kazu2 = kazu1.Length
                        If kazu2 > 2 Then
                            trig = Col * i + (6 * 3) + 1
                        Else
                            trig = Col * i + (1 * 20) + 3
                        End If

                    ElseIf kazu < 1000 Then

                        trig = Col * i + (6 * 3) + 2
                    End If
                    tGraph.DrawString(CStr(CSng(i * st / 10)), font, _
                    bs, trig + 0, 6)      ' @区分の位置を表示
                Next i
            End If

        Else
            ' Other scales draw totalh + 1 labels, label i showing i × v / 10, with offsets for
            ' printed lengths up to five or more characters.
            st = CInt(CmbTime.Text)     '時間指定
            For i = 0 To totalh          '区分（00.06.21)

                kazu = CSng(i * st / 10)     'CSng() : Single型への変換
                If kazu < 10 Then

                    kazu1 = CStr(CSng(i * st / 10))
                    kazu2 = kazu1.Length
                    If kazu2 > 1 Then

                        trig = Col * i + (1 * 20) + 3
                    Else

                        trig = Col * i + (8 * 3) + 2
                    End If

                ElseIf kazu < 100 Then

                    trig = Col * i + (1 * 20) + 3
                ElseIf kazu < 1000 Then

                    trig = Col * i + (6 * 3) + 2

                ElseIf kazu < 10000 Then

                    trig = Col * i + (5 * 3) + 3

                Else
                    trig = Col * i + (5 * 3) + 0
                End If
                tGraph.DrawString(CStr(CSng(i * st / 10)), font, _
                bs, trig + 0, 6)      ' @区分の位置を表示

            Next i

        End If
        tGraph.Dispose()
        font.Dispose()
        bs.Dispose()
    End Sub

    ''' <summary>
    ''' Refills the scale list from the run length in whole minutes. The largest value offered
    ''' matches TimSB's default for the same length, apart from minute rounding at each boundary.
    ''' Each smaller value is offered only up to the bound Scr_kan uses for that scale's
    ''' exact-multiple list: "1" up to 3000 minutes, "2" up to 6000, "5" up to 15000. Above 599900
    ''' minutes nothing is added.
    ''' </summary>
    Public Sub CmbT_Item(ByVal wk1 As Long)
        CmbTime.Items.Clear()

        ' The minute ranges do not overlap, so at most one block adds items.
        If wk1 < 599901 And wk1 > 588000 Then
            CmbTime.Items.Add(t1)
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)

        End If
        If wk1 < 588001 And wk1 > 300000 Then
            CmbTime.Items.Add(t1)
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)

        End If
        If wk1 < 300001 And wk1 > 294000 Then
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)

        End If
        If wk1 < 294001 And wk1 > 150000 Then
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
        End If

        If wk1 < 150001 And wk1 > 144000 Then
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)

        End If


        If wk1 < 144001 And wk1 > 120000 Then
            CmbTime.Items.Add(t2)
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)

        End If

        ' From 60001 to 120000 minutes the list runs from 2000 down to 50; 50 stays listed up to
        ' 144000 minutes, the bound of scale 50 in Scr_kan.
        If wk1 < 120001 And wk1 > 60000 Then
            CmbTime.Items.Add(t3)
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)

        End If


        If wk1 < 60001 And wk1 > 58800 Then
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)

        End If
        If wk1 < 58801 And wk1 > 30000 Then
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)

        End If
        If wk1 < 30001 And wk1 > 29400 Then
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)

        End If
        If wk1 < 29401 And wk1 > 15000 Then
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)

        End If
        If wk1 < 15001 And wk1 > 12000 Then
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)

        End If
        If wk1 < 12001 And wk1 > 6000 Then
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)

        End If
        If wk1 < 6001 And wk1 > 3000 Then
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)
            CmbTime.Items.Add(t12)
        End If
        If wk1 < 3001 And wk1 > 1200 Then
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)
            CmbTime.Items.Add(t12)
            CmbTime.Items.Add(t13)
        End If
        If wk1 < 1201 And wk1 > 600 Then
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)
            CmbTime.Items.Add(t12)
            CmbTime.Items.Add(t13)
        End If

        If wk1 < 601 And wk1 > 300 Then
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add(t11)
            CmbTime.Items.Add(t12)
            CmbTime.Items.Add(t13)
        End If

        If wk1 < 301 And wk1 > 120 Then
            CmbTime.Items.Add(t11)
            CmbTime.Items.Add(t12)
            CmbTime.Items.Add(t13)
        End If
        If wk1 < 121 And wk1 > 60 Then
            CmbTime.Items.Add(t12)
            CmbTime.Items.Add(t13)
        End If
        If wk1 < 61 Then
            CmbTime.Items.Add(t13)
        End If

    End Sub

    '----------------------------------------------------
    ' データのキューミング
    '----------------------------------------------------
    Private Sub cumu_data()
        ' Loads the recorded run unless gCommInitFlag is already set, and sets the flag when
        ' loading succeeds. The first call also applies TimSB's default scale.
        If gCommInitFlag Then Exit Sub       ' 他のフォームがデータのｸﾘｱを完了していないので待機
        'データ取り込み

        Dim tmpFlg As Boolean

        tmpFlg = rec_cumu_Time()

        If tmpFlg = True Then
            gCommInitFlag = True
        Else
            ' When nothing was found, the message appears while bNonSegTime and SSEflg are both
            ' False. bNonSegTime is then set, so later empty loads stay silent while it remains
            ' True. gCommInitFlag is set only when the message was shown.
            If bNonSegTime = False Then
                If SSEflg = False Then
                    MessageBox.Show("記録結果がありません", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    gCommInitFlag = True
                End If

                bNonSegTime = True
            End If
        End If

        ' tFlg keeps TimSB from overriding the chosen scale on reloads after the first.
        If tFlg = 0 Then
            TimSB()
            tFlg = 1
        End If

    End Sub

    ''' <summary>
    ''' Clearing gCommInitFlag makes cumu_data load again; the charts are not redrawn here.
    ''' </summary>
    Public Sub reRefGraph()
        gCommInitFlag = False
        cumu_data()

    End Sub

    ''' <summary>
    ''' Same steps as reRefGraph.
    ''' </summary>
    Public Sub chkData()
        gCommInitFlag = False
        cumu_data()


    End Sub
    ''' <summary>
    ''' Lays the charts out for the new scale. It clears the pictures' images, recomputes the axis
    ''' and widths, resets the scroll bar and the picture positions to 0, and enables PlayTimer, so
    ''' Graph_Reset redraws on the timer's tick after this handler returns. The text has to parse as
    ''' a whole number, since it goes through CInt.
    ''' </summary>
    Private Sub CmbTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTime.TextChanged
        Dim t As Integer = CInt(CmbTime.Text)

        '(00.05.12追加)
        cTxtmb = CmbTime.Text      'コンボの選択

        PicMid.Image = Nothing
        upPic.Image = Nothing
        LowPic.Image = Nothing
        pScrWidth = t
        CmbTime.Text = cTxtmb

        Scr_kan()                                       '全体画面のコントロール

        TimA()                                          '中段・再生画面の管理
        Scrol_Hi()                                      '(00.04.24更新)
        TxtSc_mid()                                      '(00.04.24更新)

        ' Positions return to 0 to match the bar's value of 0 set by TimA.
        upPic.Location = New Point(0, 0)
        PicMid.Location = New Point(0, 0)
        LowPic.Location = New Point(0, 0)

        ' The redraw is deferred to PlayTimer_Tick instead of running inside the text event.
        PlayTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Labels drawn through CreateGraphics are lost when the picture repaints, so they are drawn
    ''' again on every paint of LowPic.
    ''' </summary>
    Private Sub LowPic_Paint(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LowPic.Paint
        TxtSc_mid()
    End Sub

    ''' <summary>
    ''' フォームを閉じる前に処理する
    ''' </summary>
    Private Sub FmChart_rec_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' On closing while active, brings back the host's normal menus and drops the images held
        ' by the three pictures.
        If mFlag = True Then
            mFlag = False
            With MDI_hostForm
                .graphFileMenu.Visible = False
                .FileMenu.Visible = True
                .電気炉pToolStripMenuItem.Visible = True
                .編集EToolStripMenuItem.Visible = True
                .GurafuToolStripMenuItem.Visible = True
                .HelpMenu.Visible = True
            End With
            upPic.Image = Nothing
            LowPic.Image = Nothing
            PicMid.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Paints PicMid white so that TxtSc_mid, later in Graph_Reset, writes its labels on a blank
    ''' strip.
    ''' </summary>
    Public Sub ini_mid()
        Dim tGraph As System.Drawing.Graphics
        tGraph = PicMid.CreateGraphics
        tGraph.Clear(System.Drawing.Color.White)
        tGraph.Dispose()
    End Sub

    ''' <summary>
    ''' One-shot redraw: the timer armed by CmbTime_TextChanged draws once and switches itself off.
    ''' </summary>
    Private Sub PlayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayTimer.Tick
        Graph_Reset()
        PlayTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' A click on the chart redraws everything at the current scale.
    ''' </summary>
    Private Sub upPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upPic.Click
        Graph_Reset()

    End Sub

    ''' <summary>
    ''' Redraws all charts. It re-initializes the chart objects with the current ChartRight, totalh
    ''' and scale text. It then draws set temperature, recorded temperature and vacuum, the time
    ''' labels, and for each of six events the mainData bars followed by the recorded bars.
    ''' Graph_ten fills TimPo before the Graph_*Out calls step by it, and Rec_Graph_ten fills RtimPo
    ''' before Rec_Graph_ten3 and the Rec_Graph_*Onten calls read it.
    ''' </summary>
    Public Sub Graph_Reset()
        Dim int_count As Integer

        For int_count = 0 To 2
            recTempData(int_count).initialize(upPic)
            recTempData(int_count).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)
        Next int_count

        For int_count = 0 To ENDOCLASS
            recEventGraph(int_count).initialize(LowPic)
            recEventGraph(int_count).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
        Next int_count

        ini_mid()
        Graph_ten()                                     '設定温度読み込み

        Rec_Graph_ten()
        Rec_Graph_ten3()
        TxtSc_mid()

        Graph_VOut()                '圧力制御イベントの表示（ロータリーボックス）          1
        Rec_Graph_VOnten()
        Graph_ROut()
        Rec_Graph_ROnten()
        Graph_G1Out()
        Rec_Graph_G1Onten()
        Graph_G2Out()
        Rec_Graph_G2Onten()
        Graph_E1Out()
        Rec_Graph_E1Onten()
        Graph_E2Out()
        Rec_Graph_E2Onten()

    End Sub
    ''' <summary>
    ''' Draws the time labels again on every paint of upPic, for the same reason as LowPic_Paint.
    ''' </summary>
    Private Sub UpPic_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles upPic.Paint
        TxtSc_mid()

    End Sub

    ''' <summary>
    ''' Copies current values from shared variables into display labels 0 to 6; any exception is
    ''' discarded and leaves the remaining labels as they were.
    ''' </summary>
    Private Sub Label()

        Try

            pLabDisp(0).Text = strTotalTime        '合計時間

            pLabDisp(1).Text = ssTim         '経過時間

            pLabDisp(2).Text = RecmainData(1, 5)       '(00/10/31)        
            ' The segment number comes from column 6 of the last recorded row (rec_gTableRow − 1),
            ' and the pattern number above from row 1, column 5.
            pLabDisp(3).Text = RecmainData(CInt(rec_gTableRow - 1), 6)        'SEG

            pLabDisp(4).Text = CStr(pvtem) & "℃"          '現在の設定温度

            pLabDisp(5).Text = CStr(sstem) & "℃"         '現在の温度


            pLabDisp(6).Text = ssVac     '00.05.17 
        Catch ex As Exception

        End Try

    End Sub


    '---------------------------------------------------------------------------------------
    '	閾値グラフの表示（温度）
    '---------------------------------------------------------------------------------------
    Sub Graph_ten()
        ' Plots the set-temperature line from mainData. Each row gives a target in column 0 and a
        ' duration "h:mm" in column 1, and its point lies the duration's width to the right of the
        ' previous one. The start point is drawn before the "-" check, so an empty table leaves
        ' only that point, and any exception ends the plot quietly.
        Dim time() As String = {"0", "0"}             '	データー時間文字列
        Dim tTime As Double                             '	区分当たりの時間データー

        Dim int_count As Integer                       '	データーカウント
        Dim hourMinutes As Integer
        Dim segMinutes As Integer
        Dim x_Value As Double = ChartLeft             '	Ｘの起点を取り込み

        Dim X As Single = CSng(x_Value)                     '	Ｘの起点
        Dim Y As Single = 366.4F                        '	Ｙの起点

        Try
            recTempData(0).DrawLineGraph(X, Y, Color.DarkCyan, 0)                          '	圧力制御　温度ポイント取り込み

            '----------------------------------------------------------
            '	データーのある分だけ回す（最大９９）
            '----------------------------------------------------------

            If mainData(0, 0) = "-" Then Exit Sub
            '----------------------------------------------------------
            ' データーＸ軸の幅を計算
            '----------------------------------------------------------

            For int_count = 0 To gValidRows - 1    '有効行数分ループ


                ' 設定温度
                TmpPo(int_count) = CType((373 - CDbl(mainData(int_count, 0)) * TmpDrPo), Single)   '	Ｙ軸の展開計算

                '-------------------------------------------------------------
                'Ｙ軸の点数を求める
                time = Split(mainData(int_count, 1), ":")

                ' Hours times 60 plus minutes gives the row length in minutes; "1:30" gives 90.
                hourMinutes = CInt(time(0) * 60)
                segMinutes = CInt(time(1) + hourMinutes)

                ' For 5, 2 and 1 the divisor v / 10 is fractional and is used as it is, since CInt
                ' would round 0.5, 0.2 and 0.1 to 0 under banker's rounding. For the other scales
                ' v / 10 is whole.
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    '00.09.25
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If

                ' Row width equals minutes / 60 × pixels per hour; 90 minutes at scale 10 (66
                ' pixels per hour) gives 99 pixels.
                TimPo(int_count) = segMinutes / 60 * tTime
                X = CSng(x_Value + CSng(TimPo(int_count)))                                '	Ｘ軸の展開計算
                Y = TmpPo(int_count)                        '	Ｙ軸の展開計算

                recTempData(0).DrawLineGraph(X, Y, Color.DarkCyan, 0)              '	ポイントデーター取り込み

                ' The next row is measured from this point, so X is ChartLeft plus the running sum
                ' of row widths.
                x_Value = x_Value + CSng(TimPo(int_count))                            '	Ｘ軸の起点更新
            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------
    '	RecMainDataのグラフ表示実行
    '---------------------------------------------------------------------------------------
    Dim RtmpPo(RecRowMax) As Double
    ''' <summary>
    ''' RtmpPo holds each recorded row's temperature Y and RtimPo its width. Rec_Graph_ten fills
    ''' both, and Rec_Graph_ten3 and the Rec_Graph_*Onten routines step X by RtimPo.
    ''' </summary>
    Dim RtimPo(RecRowMax) As Double

    ''' <summary>
    ''' Recorded on (…On) and off (…Off) widths per row for each event; in each row one of the pair
    ''' is the row width and the other is 0.
    ''' </summary>
    Private RVacOn(RecRowMax) As Single
    Private RVacOff(RecRowMax) As Single
    Private RRelOn(RecRowMax) As Single
    Private RRelOff(RecRowMax) As Single
    Private RGs1On(RecRowMax) As Single
    Private RGs1Off(RecRowMax) As Single
    Private RGs2On(RecRowMax) As Single
    Private RGs2Off(RecRowMax) As Single
    Private REv1On(RecRowMax) As Single
    Private REv1Off(RecRowMax) As Single
    Private REv2On(RecRowMax) As Single
    Private REv2Off(RecRowMax) As Single

    ''' <summary>
    ''' Plots recorded temperature from RecmainData column 1 as a red line through recTempData(1),
    ''' one point per recorded row, starting at ChartLeft with row 0 at zero width.
    ''' </summary>
    Public Sub Rec_Graph_ten()
        Dim tTime As Double                             '	区分当たりの時間データー

        Dim int_count As Long                       '	データーカウント
        Dim x_Value As Double = ChartLeft             '	Ｘの起点を取り込み

        Dim X As Single
        Dim Y As Single


        Try

            '----------------------------------------------------------
            ' データーＸ軸の幅を計算
            '----------------------------------------------------------

            '00.06.16
            For int_count = 0 To rec_gTableRow - 1    '有効行数分ループ


                ' 設定温度
                RtmpPo(int_count) = 373 - CDbl(RecmainData(CInt(int_count), 1)) * TmpDrPo   '	Ｙ軸の展開計算

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                    '(00.05.09)
                Else
                    '00.09.25
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' Each row after the first adds 1/720 of an hour, which is five seconds. At scale
                ' 10 that is 66 / 720 ≈ 0.092 pixels, so many rows fall in the same pixel column.
                If int_count > 0 Then
                    RtimPo(int_count) = (1 / 720) * tTime
                Else
                    RtimPo(int_count) = 0
                End If

                X = CSng(x_Value + CSng(RtimPo(int_count)))                                '	Ｘ軸の展開計算
                Y = CType(RtmpPo(int_count), Single)                               '	Ｙ軸の展開計算

                recTempData(1).DrawLineGraph(X, Y, Color.Red, 1)              '	ポイントデーター取り込み

                ' The point just placed becomes the start for the next row.
                x_Value = X                            '	Ｘ軸の起点更新

            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Vacuum reading of each recorded row as an integer, filled by Rec_Graph_ten3.
    ''' </summary>
    Dim RVtemPo(RecRowMax) As Integer

    ''' <summary>
    ''' Plots recorded vacuum from RecmainData column 10 through recTempData(2). It steps X by the
    ''' RtimPo widths stored by Rec_Graph_ten, so it has to run after that routine.
    ''' </summary>
    Public Sub Rec_Graph_ten3()

        Dim int_count As Long                       '	データーカウント
        Dim x_Value As Double = ChartLeft             '	Ｘの起点を取り込み

        Dim X As Single
        Dim Y As Single

        Try

            '----------------------------------------------------------
            ' データーＸ軸の幅を計算
            '----------------------------------------------------------

            '00.06.16
            For int_count = 0 To rec_gTableRow - 1    '有効行数分ループ


                ' 真空値
                RVtemPo(int_count) = CType(RecmainData(CInt(int_count), 10), Integer)   '	Ｙ軸の展開計算

                X = CSng(x_Value + RtimPo(int_count))

                ' Row 0 is drawn at the top line (13) whatever its reading.
                If int_count = 0 Then           '0000
                    Y = 13                                                        '常に0Pa
                Else
                    '00.09.25、31.72等の場合、マイナス値は表示しない（本来２桁までの条件）
                    If RVtemPo(int_count) < 3001 Then                   '2時間計測時データが30、31～の様に記録されるため
                        Y = 373 - RVtemPo(int_count) * VacDrPo
                    Else
                        Y = 13
                    End If
                End If

                recTempData(2).DrawLineGraph(X, Y, Color.BlueViolet, 2)                     'X,Y点のデータ取り込み

                x_Value = CDbl(X)                            '	Ｘ軸の起点更新

            Next int_count
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------
    '　圧力制御のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_VOut()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Draws the mainData bars for the event whose on and off times sit in columns 2 and 3,
        ' each "h:mm" or "-", row by row through recEventGraph(0). Times inside a row become pixel
        ' offsets from the row's start, and "-" becomes 6000 minutes, meaning none in this row. A
        ' time past the row's length is carried in Cnt1 or Cnt2 to the first later row long enough
        ' to hold what is left, and is handed over there as x_Value0 or KmpValue3.
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        ' 6000 minutes marks no on or off time within a row; the comparisons against 5999 detect
        ' it.
        Dim OnWork As Integer = 6000
        ' Both start False and go to ChartOnPic with each row. When set, they zero an offset for a
        ' row that has no time of its own.
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                ' Row length in minutes, read from "h:mm" in column 1 as in Graph_ten.
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 2) = "-" Then
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 2), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 3) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 3), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' A carried on time lands in the first row whose length covers what is left of
                    ' it, as the pixel offset x_Value0. Otherwise the row's length is subtracted
                    ' and the rest carried on. For example, 15 minutes carried into a 60-minute
                    ' row at scale 10 gives 15 / 60 × 66 = 16.5 pixels.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                ' The same carrying for the off time, handed over as KmpValue3.
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    ' An on time past the row's end, but not the 6000 marker, is carried to later
                    ' rows, and this row gets the marker. For example, a 30-minute row with on at
                    ' "0:45" carries 15 minutes.
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                ' The off time is carried the same way.
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' Offsets within the row in pixels; a marker of 6000 minutes becomes 100 hours'
                ' worth of pixels.
                VacOn(int_count) = CType(int_AllE / 60 * tTime, Single)
                VacOff(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    ' When LastEvnt1 is True, a row with an off value above 0 and no on time of
                    ' its own gets an on offset of 0.
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            VacOn(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            VacOff(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), VacOn(int_count), VacOff(int_count), _
                VacN, VacF, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                ' The carried offsets apply to one row only, so they are cleared after the call.
                ' KmpValue, the row's start X, has just moved on by TimPo, which Graph_ten filled.
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws the recorded state of recEvent column 0 through recEventGraph(1). From row 1 on, a 0
    ''' makes the row an off span and anything else an on span, each one RtimPo wide, laid end to
    ''' end from X = 0.
    ''' </summary>
    Sub Rec_Graph_VOnten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------

            ' 00.06.16（真空本数０対応）

            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' Row 0 is left out; its RtimPo is 0, so the X sum is the same as if it were
                ' included.
                If recEvent(int_count, 0) = 0 Then
                    RVacOn(int_count) = 0
                    RVacOff(int_count) = CSng(RtimPo(int_count))
                Else
                    RVacOn(int_count) = CSng(RtimPo(int_count))
                    RVacOff(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), RVacOn(int_count), RVacOff(int_count), _
                VacN, VacF)
                ' X advances by the row width whatever the state, so the spans stay in step with
                ' the recorded temperature line.
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新

            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------
    '　大気開放のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_ROut()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Same carrying and offset scheme as Graph_VOut, for the event whose on and off times sit
        ' in mainData columns 4 and 5, drawn with RelN (51) and RelF (65) through
        ' recEventGraph(0).
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        Dim OnWork As Integer = 6000
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 4) = "-" Then
                    ' A "-" in column 4 means the row has no on time.
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 4), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 5) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 5), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' Carried minutes that exceed the row are reduced by its length and passed on.
                    ' For example, 50 minutes reaching a 40-minute row become 10, and a following
                    ' 20-minute row takes them at 10 / 60 × tTime.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                ' For example, a 20-minute row with off at "1:05" carries 45 minutes, and this
                ' row's off offset gets the 6000 marker.
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' For example, "0:12" at scale 20 (33 pixels per hour) gives 12 / 60 × 33 = 6.6
                ' pixels.
                RelOn(int_count) = CType(int_AllE / 60 * tTime, Single)
                RelOff(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    ' Inner test of the LastEvnt1 rule: the on offset is cleared only if the row
                    ' also has an off value above 0 and no on time of its own.
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            RelOn(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            RelOff(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), RelOn(int_count), RelOff(int_count), _
                RelN, RelF, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                ' Cleared so that a handed-over offset is not applied to the next row too.
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recorded state from recEvent column 1, drawn with RelN and RelF through recEventGraph(1); a
    ''' nonzero value gives an on span one row wide.
    ''' </summary>
    Sub Rec_Graph_ROnten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------

            ' 00.06.16（真空本数０対応）

            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' For example, a value of 0 at scale 10 gives an off width of 66 / 720 ≈ 0.092
                ' pixels and an on width of 0.
                If recEvent(int_count, 1) = 0 Then
                    RRelOn(int_count) = 0
                    RRelOff(int_count) = CSng(RtimPo(int_count))
                Else
                    RRelOn(int_count) = CSng(RtimPo(int_count))
                    RRelOff(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), RRelOn(int_count), RRelOff(int_count), _
                RelN, RelF)
                ' X starts at 0 rather than ChartLeft and sums the recorded row widths.
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新

            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------
    '　ガス１のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_G1Out()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Same carrying and offset scheme as Graph_VOut, for the event whose on and off times sit
        ' in mainData columns 6 and 7, drawn with Gs1N (81) and Gs1F (95).
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        Dim OnWork As Integer = 6000
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 6) = "-" Then
                    ' A "-" in column 6 means the row has no on time.
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 6), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 7) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 7), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' Carried on minutes are placed once, in the first row that can hold them, and
                    ' Cnt1 returns to 0.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    ' For example, a 90-minute row with on at "2:00" carries 30 minutes to the
                    ' following rows.
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' For example, "1:00" at scale 50 (66 / 5 = 13.2 pixels per hour) gives 13.2
                ' pixels.
                Gs1On(int_count) = CType(int_AllE / 60 * tTime, Single)
                Gs1Off(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            Gs1On(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            Gs1Off(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), Gs1On(int_count), Gs1Off(int_count), _
                Gs1N, Gs1F, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recorded state from recEvent column 2, drawn with Gs1N and Gs1F through recEventGraph(1).
    ''' </summary>
    Sub Rec_Graph_G1Onten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------


            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' Any nonzero value counts as on.
                If recEvent(int_count, 2) = 0 Then
                    RGs1On(int_count) = 0
                    RGs1Off(int_count) = CSng(RtimPo(int_count))
                Else
                    RGs1On(int_count) = CSng(RtimPo(int_count))
                    RGs1Off(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), RGs1On(int_count), RGs1Off(int_count), _
                Gs1N, Gs1F)
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新

            Next int_count
        Catch ex As Exception

        End Try
    End Sub

    '----------------------------------------------------
    '　ガス２のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_G2Out()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Same carrying and offset scheme as Graph_VOut, for the event whose on and off times sit
        ' in mainData columns 8 and 9, drawn with Gs2N (111) and Gs2F (125).
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        Dim OnWork As Integer = 6000
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 8) = "-" Then
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 8), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 9) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 9), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' A carry that reaches a row exactly as long as what is left lands in that
                    ' row, since the test allows equality.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                ' For example, a 45-minute row with off at "1:30" carries 45 minutes.
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' For example, "0:30" at scale 5 (132 pixels per hour) gives 66 pixels, one full
                ' column.
                Gs2On(int_count) = CType(int_AllE / 60 * tTime, Single)
                Gs2Off(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            Gs2On(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            Gs2Off(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), Gs2On(int_count), Gs2Off(int_count), _
                Gs2N, Gs2F, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recorded state from recEvent column 3, drawn with Gs2N and Gs2F through recEventGraph(1).
    ''' </summary>
    Sub Rec_Graph_G2Onten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------

            ' 00.06.16（真空本数０対応）

            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' A 0 gives an off span and any other value an on span, each one row wide.
                If recEvent(int_count, 3) = 0 Then
                    RGs2On(int_count) = 0
                    RGs2Off(int_count) = CSng(RtimPo(int_count))
                Else
                    RGs2On(int_count) = CSng(RtimPo(int_count))
                    RGs2Off(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), RGs2On(int_count), RGs2Off(int_count), _
                Gs2N, Gs2F)
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新
            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------
    '　ＥＶ１のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_E1Out()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Same carrying and offset scheme as Graph_VOut, for the event whose on and off times sit
        ' in mainData columns 10 and 11, drawn with Ev1N (141) and Ev1F (155).
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        Dim OnWork As Integer = 6000
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 10) = "-" Then
                    ' A "-" in column 10 means the row has no on time.
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 10), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 11) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 11), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' For example, 100 minutes carried past a 60-minute row become 40 and are
                    ' placed in the next row if it is at least 40 minutes long.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    ' An on time equal to the row length stays in this row, since the test needs
                    ' the row to be strictly shorter.
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' For example, "0:06" at scale 1 (660 pixels per hour) gives 66 pixels.
                Ev1On(int_count) = CType(int_AllE / 60 * tTime, Single)
                Ev1Off(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            Ev1On(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            Ev1Off(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), Ev1On(int_count), Ev1Off(int_count), _
                Ev1N, Ev1F, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recorded state from recEvent column 4, drawn with Ev1N and Ev1F through recEventGraph(1).
    ''' </summary>
    Sub Rec_Graph_E1Onten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------

            ' 00.06.16（真空本数０対応）

            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' Rows run from 1 to rec_gTableRow − 1, the same rows that Rec_Graph_ten gave
                ' widths.
                If recEvent(int_count, 4) = 0 Then
                    REv1On(int_count) = 0
                    REv1Off(int_count) = CSng(RtimPo(int_count))
                Else
                    REv1On(int_count) = CSng(RtimPo(int_count))
                    REv1Off(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), REv1On(int_count), REv1Off(int_count), _
                Ev1N, Ev1F)
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新
            Next int_count
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------
    '　ＥＶ２のグラフ計算＆表示
    '----------------------------------------------------

    Sub Graph_E2Out()                                                ' VAC-Boxイベント　ボックスタイプの判別
        ' Same carrying and offset scheme as Graph_VOut, for the event whose on and off times sit
        ' in mainData columns 12 and 13, drawn with Ev2N (171) and Ev2F (185).
        Dim Time() As String = {"0", "0"}              ' データー時間文字列
        Dim TimeWork() As String = {"0", "0"}          ' データー時間文字列
        Dim OutTime() As String = {"0", "0"}           ' データー時間文字列
        Dim tTime As Double                             ' 区分当たりの時間データー

        Dim int_count As Integer                       ' データーカウント
        Dim int_wrtCount As Integer                         ' グラフ書き込み用データーカウント

        Dim x_Value0 As Double = 0
        Dim KmpValue As Double = ChartLeft             ' Ｘの起点を取り込み
        Dim KmpValue3 As Double = 0
        Dim OnWork As Integer = 6000
        Dim LastEvnt1 As Boolean = False
        Dim LastEvnt2 As Boolean = False

        Dim int_AllC As Integer
        Dim int_AllE As Integer
        Dim Cnt1 As Integer = 0
        Dim Cnt2 As Integer = 0



        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------
            If mainData(0, 0) = "-" Then Exit Sub
            For int_count = 0 To gValidRows - 1

                '----------------------------------------------------
                '時間取得
                '----------------------------------------------------
                Time = Split(mainData(int_count, 1), ":")
                int_AllC = CInt(Time(0) * 60)                       ' 分に変換
                int_AllC = CInt(Time(1) + int_AllC)           ' 秒を合せる
                '----------------------------------------------------
                ' ボックスの有（ON）・無（OFF）時間計算
                '----------------------------------------------------
                '  開始設定
                If mainData(int_count, 12) = "-" Then
                    ' A "-" in column 12 means the row has no on time.
                    int_AllE = OnWork
                Else
                    TimeWork = Split(mainData(int_count, 12), ":")
                    int_AllE = CInt(TimeWork(0)) * 60               ' 分に変換
                    int_AllE = CInt(TimeWork(1)) + int_AllE
                End If
                '  終了設定
                If mainData(int_count, 13) = "-" Then
                    int_wrtCount = OnWork
                Else
                    OutTime = Split(mainData(int_count, 13), ":")
                    int_wrtCount = CInt(OutTime(0)) * 60                      ' 分に変換
                    int_wrtCount = CInt(OutTime(1)) + int_wrtCount
                End If
                '--------------------------------------------

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    tTime = Col / (CDbl(CmbTime.Text) / 10)

                Else
                    tTime = Col / CInt(CDbl(CmbTime.Text) / 10)

                End If
                ' 台数によるコメント下段積み上げ処理
                If Cnt1 > 0 Then
                    ' Handing over as x_Value0 clears Cnt1, so this row's own overflow check below
                    ' can start a new carry.
                    If Cnt1 <= int_AllC Then
                        x_Value0 = Cnt1 / 60 * tTime

                        Cnt1 = 0
                    ElseIf (Cnt1 > int_AllC) Then
                        Cnt1 = Cnt1 - int_AllC
                    Else
                        Cnt1 = 0
                    End If
                End If
                If Cnt2 > 0 Then
                    If Cnt2 <= int_AllC Then
                        KmpValue3 = Cnt2 / 60 * tTime
                        Cnt2 = 0
                    ElseIf (Cnt2 > int_AllC) Then
                        Cnt2 = Cnt2 - int_AllC
                    Else
                        Cnt2 = 0
                    End If
                End If

                '--------------------------------------

                If (int_AllC < int_AllE) Then
                    If (5999 < int_AllE) Then
                    Else
                        Cnt1 = int_AllE - int_AllC
                        int_AllE = OnWork
                    End If
                End If
                ' For example, a 10-minute row with off at "0:25" carries 15 minutes to the next
                ' rows.
                If (int_AllC < int_wrtCount) Then
                    If (5999 < int_wrtCount) Then
                    Else
                        Cnt2 = int_wrtCount - int_AllC
                        int_wrtCount = OnWork
                    End If
                End If

                ' For example, "0:20" at scale 2 (330 pixels per hour) gives 110 pixels.
                Ev2On(int_count) = CType(int_AllE / 60 * tTime, Single)
                Ev2Off(int_count) = CType(int_wrtCount / 60 * tTime, Single)
                ' 次の繰り返し分のデータセット

                If LastEvnt1 = True Then
                    If int_wrtCount > 0 Then
                        If int_AllE > 5999 Then
                            Ev2On(int_count) = 0
                        End If
                    End If
                End If
                If LastEvnt2 = True Then
                    If int_AllE > 0 Then
                        If int_wrtCount > 5999 Then
                            Ev2Off(int_count) = 0
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------------
                recEventGraph(0).ChartOnPic(int_count, CLng(KmpValue), Ev2On(int_count), Ev2Off(int_count), _
                Ev2N, Ev2F, CSng(TimPo(int_count)), x_Value0, KmpValue3, LastEvnt1, LastEvnt2, tTime)                                  ' ロータリーＥＶグラフ表示
                '-------------------------------------------------------------------------------
                KmpValue = KmpValue + CSng(TimPo(int_count))  ' 　Ｘ軸の起点更新
                x_Value0 = 0
                KmpValue3 = 0
                '--------------------------------------------
            Next int_count

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recorded state from recEvent column 5, drawn with Ev2N and Ev2F through recEventGraph(1); it
    ''' is the last step of Graph_Reset.
    ''' </summary>
    Sub Rec_Graph_E2Onten()                                                ' VAC-Boxイベント　ボックスタイプの判別
        Dim int_count As Integer                       ' データーカウント

        Dim x_Value As Double = 0

        Try


            '----------------------------------------------------------
            'データーのある分だけ計算
            '----------------------------------------------------------

            ' 00.06.16（真空本数０対応）

            For int_count = 1 To CInt(rec_gTableRow - 1)
                ' A 0 makes the row an off span of width RtimPo, and any other value an on span of
                ' the same width.
                If recEvent(int_count, 5) = 0 Then
                    REv2On(int_count) = 0
                    REv2Off(int_count) = CSng(RtimPo(int_count))
                Else
                    REv2On(int_count) = CSng(RtimPo(int_count))
                    REv2Off(int_count) = 0
                End If
                ' 次の繰り返し分のデータセット

                recEventGraph(1).RecChartOnPic2(int_count, CSng(x_Value), REv2On(int_count), REv2Off(int_count), _
                Ev2N, Ev2F)
                x_Value = x_Value + CSng(RtimPo(int_count))           ' Ｘの起点更新
            Next int_count
        Catch ex As Exception

        End Try
    End Sub
End Class
