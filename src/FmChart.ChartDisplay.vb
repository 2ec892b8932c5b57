' Drives the chart window. Its three stacked picture boxes (upPic, PicMid for the elapsed-time
' labels, and LowPic) share one horizontal scroll offset, so the charts stay aligned. When CmbTime
' changes, the handler runs a fixed chain: Reset, Scr_kan, TimA (scroll range) and TxtSc_mid (time
' labels). It then moves the pictures back to X=0 and arms Timer1 for one delayed Graph_Reset. The
' numeric scale in CmbTime.Text sets the pixels per time unit used by Scrol_Hi, TxtSc_mid and the
' Graph_ten plotters. Menu handlers send STX/ETX-framed commands over MDI_hostForm.MsPort, and
' gCommInitFlag decides whether cumu_data does any work.
Partial Public Class FmChart
    Inherits System.Windows.Forms.Form

    'スクロールバーのセットアップ
    Public Sub TimA()

        ' Reads the current widths of Lowpnl and LowPic, so both must already be sized for the new
        ' time scale; CmbTime_TextChanged calls this after Scr_kan.
        TimeScrollBar.Minimum = 0

        Dim w As Double
        ' The 66 pixels are the margins at both ends; for Lowpnl.Width 666 this gives w = 60, so
        ' one arrow click moves a tenth of the visible width. CInt rounds half to even, so a width
        ' of 671 also gives 60.
        w = (Lowpnl.Width - 66) / 10
        Scha = CInt(w)                     '時は分表示の１０分の一ずつ動かす
        TimeScrollBar.SmallChange = Scha

        ' One page click moves the whole usable width, e.g. 600 for a 666-pixel panel.
        Lcha = Lowpnl.Width - 66
        TimeScrollBar.LargeChange = Lcha   '移動できる長さ －６６は両端のマージン

        ' A WinForms scroll bar only reaches Maximum - LargeChange + 1 by user input. With LowPic
        ' 3000 and Lowpnl 666, Maximum is 2944 and the farthest offset is 2944 - 600 + 1 = 2345.
        TimeScrollBar.Maximum = LowPic.Width - 56   '１軸目盛り（例、10分）で１画面だから（数字にはなでないのでマージン含む）

        ' Starting at 0 matches CmbTime_TextChanged putting all three pictures back at X=0.
        TimeScrollBar.Value = 0     'デフォルト

    End Sub

    ''' <summary>
    ''' Gives every picture the same negative X from e.NewValue, so the upper chart, the time labels
    ''' and the lower chart scroll as one; Y always stays 0.
    ''' </summary>
    Private Sub TimeScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TimeScrollBar.Scroll
        Dim CurrScrollbarPos As Long
        CurrScrollbarPos = e.NewValue

        '横にスクロール（上と下のグラフを連動）
        upPic.Location = New Point(-CurrScrollbarPos, 0)
        PicMid.Location = New Point(-CurrScrollbarPos, 0)   '00/02/08
        LowPic.Location = New Point(-CurrScrollbarPos, 0)
    End Sub

    ''' <summary>
    ''' Computes ChartRight, the X of the last chart line, from the CmbTime scale. Whichever branch
    ''' runs, a result left of Page is replaced by P2.
    ''' </summary>
    Private Sub Scrol_Hi()    '

        ' Leaves ChartRight untouched on an empty selection; CInt on "" would throw.
        If CmbTime.Text = "" Then
            Exit Sub
        End If

        Dim CmbNo As Integer
        ' The text must be numeric, otherwise CInt raises an exception here.
        CmbNo = CInt(CmbTime.Text)     '時間軸の目盛り

        '00/02/17

        If cbar <= 5 And CmbNo = 5 Then                             'ＣｂａｒがＭＡＸ（５）での設定データは5時間（0.5分/1区切り)固定

            If CmbTime.Text = "5" Then
                ' Example: cbar = 4 and Col = 60 give 4*60 + 30 = 270; if Page is larger,
                ' ChartRight becomes P2 instead.
                ChartRight = CInt(cbar * Col + (30))
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            Else
                ChartRight = CInt(cbar * Col / CSng(CmbNo / 10) + (30))        '最後の線     （追加）
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            End If

        Else

            If CmbTime.Text = "5" Then
                ' Scale "5" uses two Col-wide divisions per totalh unit, the same count TxtSc_mid
                ' draws for this scale.
                ChartRight = totalh * 2 * Col + (30)
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            ElseIf CmbTime.Text = "2" Then
                ' Scale "2" uses five divisions per unit, and "1" below uses ten, so the small
                ' scales all use 10/CmbNo divisions per unit.
                ChartRight = totalh * 5 * Col + (30)
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            ElseIf CmbTime.Text = "1" Then
                ChartRight = totalh * 10 * Col + (30)
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            Else
                ' Example: CmbNo = 20, totalh = 3 and Col = 60 give 3*60/2.0 + 30 = 120, then the
                ' Page/P2 floor applies.
                ChartRight = CInt(totalh * Col / CSng(CmbNo / 10) + (30))   '最後の線     （追加）
                If ChartRight < Page Then
                    ChartRight = P2
                End If
            End If
        End If

    End Sub


    '経過時間の目盛り仮
    Private Sub TxtSc_mid()

        ' Draws straight onto PicMid through CreateGraphics, so the labels are not kept: a repaint
        ' or ini_mid erases them and this must be run again.
        Dim mGrp As Graphics = PicMid.CreateGraphics 'PicBoxに描画するためのGraphicsオブジェクトを作成

        Dim fnt As Font = New Font("MS UI Gothic", 9)    'フォント
        Dim brs As System.Drawing.SolidBrush = New SolidBrush(Color.Black)
        Dim cnt1 As Integer = 0
        Dim op As Integer = 0

        ' The early exit disposes the font, brush and Graphics itself because the disposal at the
        ' end of the method is skipped.
        If CmbTime.Text = "" Then
            mGrp.Dispose()
            fnt.Dispose()
            brs.Dispose()
            Exit Sub
        End If


        Dim CmbNo As Integer
        Dim kei As Single
        Dim kei2 As String
        Dim moji As Integer

        If CmbTime.Text = "5" Then
            CmbNo = CInt(CmbTime.Text)     '時間軸の目盛り
            ' The loop runs from 0 through t inclusive, drawing t+1 labels; each label shows
            ' cnt1*CmbNo/10, so scale "5" steps by 0.5 (cnt1 = 3 shows 1.5).
            Dim t As Integer = totalh * 2
            cnt1 = 0
            Do Until cnt1 > t  '

                kei = CSng((cnt1 * CmbNo) / 10)  '数字表示を5分間隔にする

                If kei < 10 Then
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))

                    ' The label's character count picks the left nudge. Example: cnt1 = 1 gives
                    ' "0.5" (3 characters), so op = Col + 23; cnt1 = 2 gives "1", so op = 2*Col +
                    ' 26. Fractional labels therefore start 3 pixels further left.
                    moji = kei2.Length
                    If moji > 1 Then
                        op = (Col * cnt1) + (18 + 5) '次の目盛時間　１００分が９９より左側にずらす
                    Else
                        op = (Col * cnt1) + (22 + 4)
                    End If

                ElseIf kei < 100 Then   '100分以上になったら
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))

                    moji = kei2.Length
                    If moji > 2 Then
                        op = (Col * cnt1) + (14 + 5) '次の目盛時間　１００分が９９より左側にずらす  00/02/06追加
                    Else
                        op = (Col * cnt1) + (18 + 5)  '次の目盛時間　０分が１０分より左側にずらす 00/02/06追加
                    End If

                ElseIf kei < 1000 Then   '１０００分（16時間半）以上になったら
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                    moji = kei2.Length
                    If moji > 3 Then
                        op = (Col * cnt1) + (11 + 5) '次の目盛時間　１０００分が９９より左側にずらす 00/02/06追加
                    Else
                        op = (Col * cnt1) + (15 + 5) '次の目盛時間　０分が１０分より左側にずらす 00/02/06追加
                    End If

                End If

                ' The Single is turned into text implicitly, as kei2 was. Y is fixed at 6, and op
                ' keeps its previous value when no size branch matched.
                mGrp.DrawString(CSng((cnt1 * CmbNo) / 10), fnt, brs, op, 6)
                cnt1 = cnt1 + 1
            Loop

        ElseIf CmbTime.Text = "2" Then
            CmbNo = CInt(CmbTime.Text)     '時間軸の目盛り
            ' Scale "2" draws totalh*5 + 1 labels stepping by 0.2.
            Dim t As Integer = totalh * 5   '３０×（時間）÷１０分の目盛りなので×２
            cnt1 = 0
            Do Until cnt1 > t
                kei = CSng((cnt1 * CmbNo) / 10)  '数字表示を2分間隔にする

                If kei < 10 Then
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))

                    moji = kei2.Length
                    If moji > 1 Then
                        op = (Col * cnt1) + (18 + 5) '次の目盛時間　１００分が９９より左側にずらす
                    Else
                        op = (Col * cnt1) + (22 + 4)
                    End If

                ElseIf kei < 100 Then   '100分以上になったら
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                    moji = kei2.Length
                    If moji > 2 Then
                        op = (Col * cnt1) + (14 + 5) '次の目盛時間　１００分が９９より左側にずらす
                    Else
                        op = (Col * cnt1) + (18 + 5) '次の目盛時間　０分が１０分より左側にずらす
                    End If

                ElseIf kei < 1000 Then   '１０００分（16時間半）以上になったら
                    ' From 100 upward this scale uses a fixed offset of 20, whatever the label
                    ' length.
                    op = (Col * cnt1) + (17 + 3)
                End If
                mGrp.DrawString(CSng((cnt1 * CmbNo) / 10), fnt, brs, op, 6)  '20020722
                cnt1 = cnt1 + 1
            Loop

        ElseIf CmbTime.Text = "1" Then
            CmbNo = CInt(CmbTime.Text)     '時間軸の目盛り

            ' Short runs of up to 3600 in gTotalSecond always get exactly eleven labels, 0 to 1.0
            ' in steps of 0.1, regardless of totalh.
            If gTotalSecond < 3601 Then
                For cnt1 = 0 To 10
                    kei = CSng((cnt1 * CmbNo) / 10)  '数字表示を1分間隔にする

                    If kei < 10 Then
                        kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                        moji = kei2.Length
                        If moji > 1 Then
                            op = (Col * cnt1) + (18 + 5) '次の目盛時間　１００分が９９より左側にずらす
                        Else
                            op = (Col * cnt1) + (22 + 4)
                        End If

                    ElseIf kei < 100 Then   '100分以上になったら
                        kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                        moji = kei2.Length
                        If moji > 2 Then
                            op = (Col * cnt1) + (14 + 5) '次の目盛時間　１００分が９９より左側にずらす
                        Else
                            op = (Col * cnt1) + (18 + 5) '次の目盛時間　０分が１０分より左側にずらす
                        End If

                    ElseIf kei < 1000 Then
                        op = (Col * cnt1) + (17 + 3)
                    End If
                    mGrp.DrawString(CSng((cnt1 * CmbNo) / 10), fnt, brs, op, 6)
                Next
            Else
                Dim t As Integer = totalh * 10   '３０×（時間）÷１０分の目盛りなので×２  '00/03/24
                cnt1 = 0
                Do Until cnt1 > t   '１画面三分割
                    kei = CSng((cnt1 * CmbNo) / 10)  '数字表示を1分間隔にする

                    If kei < 10 Then
                        kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                        moji = kei2.Length
                        If moji > 1 Then
                            op = (Col * cnt1) + (18 + 5) '次の目盛時間　１００分が９９より左側にずらす
                        Else
                            op = (Col * cnt1) + (22 + 4)
                        End If

                    ElseIf kei < 100 Then   '100分以上になったら
                        kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                        moji = kei2.Length
                        If moji > 2 Then
                            op = (Col * cnt1) + (14 + 5) '次の目盛時間　１００分が９９より左側にずらす
                        Else
                            op = (Col * cnt1) + (18 + 5) '次の目盛時間　０分が１０分より左側にずらす
                        End If

                    ElseIf kei < 1000 Then
                        op = (Col * cnt1) + (17 + 3)
                    End If
                    mGrp.DrawString(CSng((cnt1 * CmbNo) / 10), fnt, brs, op, 6)
                    cnt1 = cnt1 + 1
                Loop
            End If
        Else

            CmbNo = CInt(CmbTime.Text)     '時間軸の目盛り
            Dim t As Integer = totalh
            cnt1 = 0
            Do Until cnt1 > t

                ' For the other scales the labels step by CmbNo/10, and the offset shrinks as
                ' digits grow: 26 or 23 below 10, 23 below 100, 20 below 1000, 18 below 10000,
                ' else 15.
                kei = (cnt1 * CmbNo) / 10  '数字表示を10分間隔にする

                If kei < 10 Then
                    kei2 = CStr(CSng((cnt1 * CmbNo) / 10))
                    moji = kei2.Length
                    If moji > 1 Then
                        op = (Col * cnt1) + (18 + 5)
                    Else
                        op = (Col * cnt1) + (22 + 4)
                    End If
                ElseIf kei < 100 Then
                    op = (Col * cnt1) + (19 + 4)

                ElseIf kei < 1000 Then
                    op = (Col * cnt1) + (18 + 2)

                ElseIf kei < 10000 Then
                    op = (Col * cnt1) + (18 + 0)

                Else
                    op = (Col * cnt1) + (15 + 0)  '10000
                End If

                mGrp.DrawString(CSng((cnt1 * CmbNo) / 10), fnt, brs, op, 6)
                cnt1 = cnt1 + 1
            Loop

        End If
        ' Frees the GDI objects on the normal path; the empty-text exit above does the same.
        mGrp.Dispose()
        fnt.Dispose()
        brs.Dispose()

    End Sub

    Public Sub label_cls()  'ラベル値をクリア

        Dim i As Integer
        ' Clears labels 0 to 11 only; label 12, which chartFormDisp fills with strTotalTime, keeps
        ' its text.
        For i = 0 To 11   '通信ラグを考慮  00/06/21
            pLabDisp(i).Text = " "
        Next
        For i = 0 To 5
            pLabEVobj(i).BackColor = SystemColors.Control
        Next

    End Sub

    ''' <summary>
    ''' Refills the scale list from wk1. The range bounds meet without overlap, so at most one block
    ''' runs, and larger wk1 swaps the finer choices for coarser ones. Example: wk1 = 2000 gives t8,
    ''' t9, t10, "5", "2", "1".
    ''' </summary>
    Public Sub CmbT_Item(ByVal wk1 As Long)

        ' Clearing first keeps items from an earlier call from piling up; a wk1 of 599901 or more
        ' matches no block and leaves the list empty.
        CmbTime.Items.Clear()

        If wk1 < 599901 And wk1 > 588000 Then '99:59:59 98:00:01　以上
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

        If wk1 < 58801 And wk1 > 30000 Then '
            CmbTime.Items.Add(t4)
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
        End If

        If wk1 < 30001 And wk1 > 29400 Then '
            CmbTime.Items.Add(t5)
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
        End If


        If wk1 < 29401 And wk1 > 15000 Then '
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
            CmbTime.Items.Add("5")
        End If

        If wk1 < 12001 And wk1 > 6000 Then
            CmbTime.Items.Add(t6)
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add("5")
        End If

        If wk1 < 6001 And wk1 > 3000 Then
            CmbTime.Items.Add(t7)
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add("5")
            CmbTime.Items.Add("2")
        End If

        If wk1 < 3001 And wk1 > 1200 Then
            CmbTime.Items.Add(t8)
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add("5")
            CmbTime.Items.Add("2")
            CmbTime.Items.Add("1")
        End If

        If wk1 < 1201 And wk1 > 600 Then
            CmbTime.Items.Add(t9)
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add("5")
            CmbTime.Items.Add("2")
            CmbTime.Items.Add("1")
        End If

        If wk1 < 601 And wk1 > 300 Then
            CmbTime.Items.Add(t10)
            CmbTime.Items.Add("5")
            CmbTime.Items.Add("2")
            CmbTime.Items.Add("1")
        End If

        If wk1 < 301 And wk1 > 120 Then
            CmbTime.Items.Add("5")
            CmbTime.Items.Add("2")
            CmbTime.Items.Add("1")
        End If

        If wk1 < 121 And wk1 > 60 Then
            CmbTime.Items.Add("2")
            CmbTime.Items.Add("1")
        End If

        ' Catches every value up to 60, including zero and negatives, and offers only the finest
        ' scale.
        If wk1 < 61 Then
            CmbTime.Items.Add("1")
        End If

    End Sub

    ''' <summary>
    ''' This and chkData clear gCommInitFlag first, because cumu_data does nothing while the flag is
    ''' True.
    ''' </summary>
    Public Sub reRefGraph()   'グラフをリフレッシュする場合  ’00/01/17 追加

        gCommInitFlag = False

        cumu_data()

    End Sub

    Public Sub chkData()

        gCommInitFlag = False

        cumu_data()

    End Sub
    Private Sub cumu_data()


        ' The flag makes repeated calls cheap: once a pass succeeds, later calls skip until a
        ' caller clears the flag again.
        If gCommInitFlag = False Then '最後のデータの反映すみだったら

            Dim cumuRc As Boolean
            ' On success the total-time label is refreshed and the flag is set, so the next call
            ' is skipped.
            cumuRc = cumu_Time()      '新データ数

            If cumuRc Then

                gCommInitFlag = True       '最後のデータの反映すみ

                Lab合計時間.Text = strTotalTime

            Else

                ' On failure both size-change flags and gCommInitFlag are cleared, so the next
                ' call tries again.
                gXsize_Change = False      'メインとグラフの同期用(その１)
                gYsize_Change = False      'メインとグラフの同期用(その１)

                gCommInitFlag = False      'メインとグラフの同期用(その2)

                ' bNonSegTime limits the information box to one showing; with SSTflg True the box
                ' is suppressed but the flag is still set.
                If bNonSegTime Then

                Else
                    If SSTflg = False Then
                        MessageBox.Show("実行プログラムがありません", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    bNonSegTime = True

                End If

            End If

            ' tFlg makes TimSB run only once per opening; FmChart_Closing sets tFlg back to 0.
            If tFlg = 0 Then
                TimSB()
                tFlg = 1
            End If

        End If


    End Sub

    ''' <summary>
    ''' Restores all thirteen labels from gChartLabText and recolours the six event lamps from
    ''' stEventData(0, i).pbLevel.
    ''' </summary>
    Public Sub chartDispInit()      'タイマ停止／起動でクリアにならないための処理
        Dim unten As Integer
        For unten = 0 To 12
            pLabDisp(unten).Text = gChartLabText(unten)  '00/06/lll
        Next

        For unten = 0 To 5
            ' A level of 0 gives gray and 1 gives pink; any other level leaves the lamp colour
            ' unchanged.
            Select Case stEventData(0, unten).pbLevel
                Case 0
                    pLabEVobj(unten).BackColor = Color.LightGray
                Case 1  '、入力あり
                    pLabEVobj(unten).BackColor = Color.LightPink
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Only label 9's colour changes; its text is left as it is.
    ''' </summary>
    Public Sub Chg_AT_Lamp()
        If bAT_Lamp Then
            pLabDisp(9).BackColor = Color.LightPink
        Else
            pLabDisp(9).BackColor = Control.DefaultBackColor '00/06/30
        End If

    End Sub

    Public Sub chartFormDisp()

        Dim unten As Integer

        For unten = 0 To 12
            pLabDisp(unten).Text = gChartLabText(unten)  '00/06/lll
            ' Labels 9, 10 and 12 are skipped here because their colours are set below; label 8 is
            ' painted pink here but overwritten by its own text check.
            If unten = 9 Or unten = 10 Or unten = 12 Then
            Else
                pLabDisp(unten).BackColor = Color.LightPink
            End If
        Next

        ' Replaces whatever gChartLabText(12) put into label 12 with the current total time.
        pLabDisp(12).Text = strTotalTime

        If pLabDisp(9).Text = "AT中" Then '00/06/30
            pLabDisp(9).BackColor = Color.LightPink
        Else
            pLabDisp(9).BackColor = Control.DefaultBackColor '00/06/30
        End If

        If pLabDisp(10).Text = "SS待" Then '00/11/09
            pLabDisp(10).BackColor = Color.LightPink
        Else
            pLabDisp(10).BackColor = Control.DefaultBackColor '00/11/09
        End If

        If pLabDisp(8).Text = "ﾃﾞｰﾀ取得中" Then '01/01/05
            pLabDisp(8).BackColor = Color.LightPink
        Else
            pLabDisp(8).BackColor = Control.DefaultBackColor '01/01/05
        End If

        For unten = 0 To 5
            ' The lamps show the event state at the current point g_ptx: 0 means off, anything
            ' else means sea green.
            If goEvent(g_ptx, unten) = 0 Then
                pLabEVobj(unten).BackColor = SystemColors.Control
            Else
                pLabEVobj(unten).BackColor = Color.LightSeaGreen
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears the pictures of TempDataGraph(1) and (2), each with its own index; setting the local
    ''' to Nothing only drops this reference.
    ''' </summary>
    Public Sub GRSet()
        Dim [cobj] As ChartClass

        [cobj] = TempDataGraph(1)
        [cobj].cls_pic(1)
        [cobj] = Nothing

        [cobj] = TempDataGraph(2)
        [cobj].cls_pic(2)
        [cobj] = Nothing

    End Sub


    '経過時間の目盛りとグラフ表示位置統一
    Private Sub CmbTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTime.TextChanged

        ' Order matters: TimA reads sizes set by the earlier steps, and TxtSc_mid needs the new
        ' scale before it draws the labels.
        Reset()

        gXsize_Change = True    'メインとグラフの同期用(その１)

        Scr_kan()     '00/02/17追加

        TimA()

        TxtSc_mid()
        ' TimA reset the scroll value to 0, so the pictures go back to X=0 to match it.
        upPic.Location = New Point(0, 0)
        PicMid.Location = New Point(0, 0)
        LowPic.Location = New Point(0, 0)

        ' Timer1_Tick disables the timer after one Graph_Reset, so this is a single delayed
        ' redraw, armed only while Startflg is 0.
        If Startflg = 0 Then
            Timer1.Enabled = True
        End If

        cmbBoxNoFoucus()

    End Sub

    Private Sub FmChart_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Closing is refused while the host reports recording; otherwise the host menus are
        ' restored.
        If MDI_hostForm.RecordFlg Then

            e.Cancel = True

        Else

            tFlg = 0

            ' mFlag ensures the host menus and communication state are restored only once per
            ' opening.
            If mFlag = True Then
                mFlag = False        'フォームが閉じられる場合は０

                With MDI_hostForm
                    .graphFileMenu.Visible = False
                    .FileMenu.Visible = True
                    .電気炉pToolStripMenuItem.Visible = True
                    .編集EToolStripMenuItem.Visible = True
                    .GurafuToolStripMenuItem.Visible = True
                    .HelpMenu.Visible = True

                    .Unten_STop_Start_False()
                    .NewForm_True()

                    ' The host's connection display follows whether the serial port is still open.
                    If .MsPort.IsOpen Then
                        .Tuusin_setuzoku()
                    Else
                        .Tuusin_setudan()
                    End If
                End With

                upPic.Image = Nothing
                LowPic.Image = Nothing
                PicMid.Image = Nothing

            End If
        End If
    End Sub

    Private Sub upPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles upPic.MouseDown

        ' A right click clears and rebuilds the upper temperature graph and the event graph with
        ' the current geometry and scale, then stops.
        If e.Button = MouseButtons.Right Then

            With TempDataGraph(0)

                .cls_pic(0)
                .reInitial(ChartLeft, ChartHeight, ChartRight, Col, CInt(cbar + amari), 11, CmbTime.Text)

            End With

            With EventGraph(0)
                .cls_pic(0)

                .reInitial(ChartLeft, ChartHeight, ChartRight, Col, CInt(cbar + amari), 5, CmbTime.Text)

            End With

            Exit Sub

        End If

        If e.Button = MouseButtons.Left Then

            ' A left click must clear the flag first, or cumu_data after Up_reScale would skip its
            ' pass.
            gCommInitFlag = False
            Up_reScale()
            cumu_data()

        End If

    End Sub

    Private Sub オートチューニングToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles オートチューニングToolStripMenuItem.Click

        If MDI_hostForm.MsPort.IsOpen Then

            Dim msgRes As MsgBoxResult
            Dim TxD_cmdData As String

            ' The AT label text decides the action: "AT中" asks to stop (ATQ), anything else asks
            ' to start (ATS).
            If gChartLabText(9) = "AT中" Then

                msgRes = MessageBox.Show("オートチューニングを停止します。よろしいですか?", "ご確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If msgRes = MsgBoxResult.Yes Then
                    bComandFlag = eCmandFlag.bATQ_flag
                    TxD_cmdData = "ATQ"

                    ' Frames the command as STX, command, ETX and CRLF; bComandFlag records which
                    ' command went out before the write.
                    TxD_cmdData = ChrW(cSTX) & TxD_cmdData & ChrW(cETX) & vbCrLf   '00/03/17
                    MDI_hostForm.MsPort.Write(TxD_cmdData)


                End If
            Else

                msgRes = MessageBox.Show("オートチューニングを開始します。よろしいですか?", "ご確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If msgRes = MsgBoxResult.Yes Then
                    bComandFlag = eCmandFlag.bATS_flag
                    TxD_cmdData = "ATS"

                    TxD_cmdData = ChrW(cSTX) & TxD_cmdData & ChrW(cETX) & vbCrLf   '00/03/17
                    MDI_hostForm.MsPort.Write(TxD_cmdData)

                End If
            End If

        Else

            ' With the port closed nothing is sent; the host is told to stop connecting and to
            ' show the disconnected state.
            MessageBox.Show("通信接続をご確認してください", "ご注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            MDI_hostForm.Conect_Stp()

            MDI_hostForm.Tuusin_setudan()

        End If

    End Sub

    Private Sub セグメントパスToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles セグメントパスToolStripMenuItem.Click

        If MDI_hostForm.MsPort.IsOpen Then

            Dim msgRes As MsgBoxResult
            Dim TxD_cmdData As String

            ' str_Step is shown with two digits, so step 3 reads "03".
            msgRes = MessageBox.Show("現在動作中のセグメント" & str_Step.ToString("00") & "をパスします。よろしいですか?", "ご確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If msgRes = MsgBoxResult.Yes Then
                bComandFlag = eCmandFlag.bPAS_flag
                TxD_cmdData = "PAS"

                TxD_cmdData = ChrW(cSTX) & TxD_cmdData & ChrW(cETX) & vbCrLf   '00/03/17
                MDI_hostForm.MsPort.Write(TxD_cmdData)

            End If

        Else

            MessageBox.Show("通信接続をご確認してください", "ご注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            MDI_hostForm.Conect_Stp()

            MDI_hostForm.Tuusin_setudan()

        End If

    End Sub
    ''' <summary>
    ''' Wipes any time labels drawn by TxtSc_mid; they return only when TxtSc_mid runs again.
    ''' </summary>
    Public Sub ini_mid()

        Dim mGrp As Graphics = PicMid.CreateGraphics

        mGrp.Clear(Color.White)
        mGrp.Dispose()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Graph_Reset()
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Plots the planned profile on TempDataGraph(0). It starts at ChartLeft at the set
    ''' temperature, then adds one point per row of mainData, with temperature in column 0 and "h:m"
    ''' time in column 1.
    ''' </summary>
    Public Sub Graph_ten()
        Dim strTime() As String = {"0", "0"}
        Dim xke As Double, xtime As Integer, xjim As Integer, xjik As Integer

        Dim m_xs As Double = ChartLeft
        Dim m_x As Single = CSng(m_xs)
        ' Y counts down from the 373-pixel baseline, so higher temperatures sit higher on the
        ' chart.
        Dim m_y As Single = 373 - Tempset * TmpDrPo

        ' Any exception, such as a time without ":" or a non-numeric cell, ends plotting silently
        ' and leaves the rows drawn so far.
        Try

            TempDataGraph(0).DrawLineGraph(m_x, m_y, Color.DarkCyan, 0)   '所々途切れるのでなるべく遅い方がいい  グラフが描かれる

            If mainData(0, 0) <> "-" Then        '-でなければ実行中

                For xjim = 0 To gValidRows - 1

                    TmpPo(xjim) = 373 - mainData(xjim, 0) * TmpDrPo
                    strTime = Split(mainData(xjim, 1), ":")     '時間は’区切りを分単位に統一

                    ' Converts "h:m" to minutes, e.g. "1:30" gives 90.
                    xtime = strTime(0) * 60
                    xjik = strTime(1) + xtime

                    If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then

                        ' Pixels per hour: scale "5" with Col = 60 gives 60/0.5 = 120.
                        xke = Col / (CmbTime.Text / 10)

                    Else
                        ' CInt rounds a tenth that is not whole using half-to-even, e.g. 1.5
                        ' becomes 2 and 2.5 becomes 2.
                        xke = Col / CInt(CmbTime.Text / 10)
                    End If

                    ' Example: 90 minutes at 120 pixels per hour gives 1.5*120 = 180 pixels.
                    TimPo(xjim) = (xjik / 60) * xke
                    m_x = m_xs + CSng(TimPo(xjim))           'X軸　例えば20秒/１目盛用

                    m_y = TmpPo(xjim)

                    TempDataGraph(0).DrawLineGraph(m_x, m_y, Color.DarkCyan, 0)     '描かれる、１行拡大する

                    ' X accumulates, so each row's time is treated as the length of that segment
                    ' after the previous point, not as an absolute time.
                    m_xs = m_xs + CSng(TimPo(xjim))           'X軸　例えば20秒/１目盛用

                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub Graph_ten2()

        Dim xke As Double

        Dim m_xs As Integer = ChartLeft
        Dim m_x, m_y As Single


        ' At the first point a start point at the set temperature is drawn at ChartLeft before the
        ' measured value.
        If g_ptx = 0 Then                                                               '最初の点

            m_x = m_xs
            m_y = 373 - Tempset * TmpDrPo                                               '最初の点は設定温度

            TempDataGraph(1).DrawLineGraph(m_x, m_y, Color.Red, 1)

        End If

        If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then

            xke = Col / (CmbTime.Text / 10)

        Else

            xke = Col / CInt(CmbTime.Text / 10)
        End If

        ' Here X is absolute: seconds since the start (gPVTime plus CountTi) divided by 3600,
        ' times pixels per hour; 1800 s at 120 px per hour lands 60 px right of ChartLeft.
        m_x = m_xs + ((gPVTime(g_ptx) + CountTi) / 60 / 60) * xke

        m_y = 373 - gPVTemp(g_ptx) * TmpDrPo

        TempDataGraph(1).DrawLineGraph(m_x, m_y, Color.Red, 1)


    End Sub

    Public Sub Graph_ten2_2()

        Dim xke As Double

        Dim m_x, m_y As Single


        Dim m_xs As Integer = ChartLeft
        Dim kztemp As Short

        kztemp = 0

        ' Redraws the earlier measured points with DrawLineGraph2; when g_ptx is 0 the loop does
        ' not run and nothing is drawn.
        For glCount As Long = 0 To g_ptx - 1       '現在の通信点には色は付けない。No1:1 to Noxx:1  個数　no1:(0 to 0), no2:(0 - 1)  no2:(0 to 1), no3:(0 to 2)

            ' The offset cycles 5, 10, ... 55, then 0, repeating every twelve points, and is added
            ' in seconds to each point's time.
            If kztemp = 55 Then
                kztemp = 0
            Else
                kztemp = CShort(kztemp + 5)
            End If

            If glCount = 0 Then                                                         '最初の点
                m_y = 373 - Tempset * TmpDrPo                                           '最初の点は設定温度

                TempDataGraph(1).DrawLineGraph2(m_xs, m_y, Color.Red, 1)                '0点目の設定温度の表示
            End If

            If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then

                xke = Col / (CmbTime.Text / 10)

            Else

                xke = Col / CInt(CmbTime.Text / 10)
            End If

            ' Example: gPVTime 3600 with an offset of 10 and 120 pixels per hour gives X =
            ' ChartLeft + (3610/3600)*120, about ChartLeft + 120.3.
            m_x = m_xs + (((gPVTime(glCount) + kztemp) / 60 / 60) * xke)

            m_y = 373 - gPVTemp(glCount) * TmpDrPo

            TempDataGraph(1).DrawLineGraph2(m_x, m_y, Color.Red, 1)

        Next

    End Sub

End Class
