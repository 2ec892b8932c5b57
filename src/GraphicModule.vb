''' <summary>
''' Holds the shared state for graph drawing and turns the program table and recorded data into the
''' totals the graphs use. cumu_Time and rec_cumu_Time both copy rows of mainData into GlobalData up
''' to the first row whose column 0 is "-". They reject an empty table or a row with no time, then
''' fill the per-segment seconds, set temperatures and the total-time string. rec_cumu_Time also
''' needs rec_gTableRow and RecmainData already loaded, and from them sets the time-axis and vacuum
''' labels, the temperature maxima and recEvent. On a False result GlobalData and gValidRows have
''' already been overwritten.
''' </summary>
Module GraphicModule
    Public g, g2, g3 As Graphics
    Public bmp, bmp2, bmp3, grBmp As Bitmap
    ''' <summary>
    ''' Highest index of the per-segment arrays below, so each of them has 101 entries (0 to 100).
    ''' </summary>
    Private Const segMax As Integer = 100
    ' グラフのイベント最大数
    Public EventCntMax As Integer
    '＋＋＋構造体定義＋＋＋
    Public Structure stEvent
        Public pbTime As Long
        ' ビットレベル
        ' 0: 通常状態
        ' 1: イベント立ち上がり
        ' 2: イベント装置運転中
        ' 3: イベント立ち下がり
        Public pbLevel As Integer
    End Structure
    ' グラフ用イベントデータ構造体定義
    Public stEventData(,) As stEvent
    Public Structure cpPoint    '座標覚え
        Public pX0 As Integer
        Public pY0 As Integer
    End Structure
    Public gCpPoint As cpPoint  '時間グラフからセグメントグラフへ逆ポイント変換用x,y軸の座標

    ' グラフイベント用の定数定義
    Public Const MAX_MEMORY As Integer = 7198800
    Public Const MAX_SEG As Short = 99
    Public gReadData() As String
    Public gReadLineData() As String
    ''' <summary>
    ''' Filled from column 0 of each valid row; entries from gValidRows upward keep earlier values
    ''' because neither routine clears this array.
    ''' </summary>
    Public gSegRefTemp(segMax) As Single
    Public gPVTemp() As Single
    Public gPVTime() As Long
    Public g_ptx As Long
    Public gGraphYVaccum() As Single

    Public goEvent(,) As Integer '(Channel, BitNo)にON(0)or OFF(1)イベントアレイ
    ''' <summary>
    ''' rec_cumu_Time sets recEvent(i, b) to 1 when bit b (0 to 5) of column 9 of record row i is
    ''' set, and to 0 otherwise.
    ''' </summary>
    Public recEvent(,) As Integer '(Channel, BitNo)にON(0)or OFF(1)記録データイベントアレイ
    Public gTotalSecond As Long '総所要秒数
    Public strTotalTime As String    '総所要時間の表示文字列
    ''' <summary>
    ''' rec_cumu_Time sets sstem to the largest column-1 value and pvtem to the largest column-0
    ''' value of the record rows; both start from 0, so neither ends below 0.
    ''' </summary>
    Public sstem As Double        '温度の最大値
    Public pvtem As Double
    Public ssTim As String        '時間軸の最終値表示文字列
    Public ssVac As String        '真空軸の最小値表示文字列

    Public str_Step As Integer   'メニューステップ時のラジオボタンのチェック

    ' Graphic処理のために新設
    Public gCommInitFlag As Boolean     '起動時の通信処理初期化フラグ
    ''' <summary>
    ''' Count of rows copied before the "-" row; it is set even when the routine then returns False.
    ''' </summary>
    Public gValidRows As Integer        ' 有効セグメント数
    Public gTablRows As Integer         ' ファイルから読み込んだテーブル行数
    Public rec_gTableRow As Long        ' ファイルから読み込んだ記録テーブル行数
    Public RtmpPo(RecRowMax) As Double    '温度アレイポインタ
    Public sEventstep(6) As Integer       '全部終端ステップイベント立ち上がり記憶
    Public bGraphFlag As Boolean        'グラフ処理の正常終了ー実行フラグ
    ''' <summary>
    ''' Only the first gValidRows entries are rewritten by each call.
    ''' </summary>
    Public gEachStepSecond(segMax) As Long             ' 各セグメントの所要秒数
    Public gPID_CLASS(segMax) As String         '登録PID_CLAS配列と同じ
    Public PID_CLAS(segMax) As String         '以下、CSV用データ配列
    Public SS_DEG(segMax) As Integer
    Public BUZ_DEG(segMax) As Integer
    Public gTIM(segMax) As String
    Public RStepSecond(RecRowMax) As Long
    Public RVac(RecRowMax) As String

    Public Const DEFAULT_MAGIN2 As Integer = 30 * 30
    Public Const DEFAULT_MIN_MARGIN2 As Integer = 30 * 30
    ''' <summary>
    ''' Set True when a segment has no time; nothing in this module sets it back to False.
    ''' </summary>
    Public bNonSegTime As Boolean = False


    Function cumu_Time() As Boolean
        ' 有効セグメントの数を求める
        Dim i As Integer = 0
        ' mainData must contain a row with "-" in column 0, because the loop has no other stop and
        ' i would run past the end of the array.
        Do Until mainData(i, 0) = "-"
            Dim j As Integer = 0
            ' Copies columns 0 to 16, 17 values per row.
            Do
                GlobalData(i, j) = mainData(i, j)
                j = j + 1
            Loop While j <= 16
            i = i + 1
        Loop

        gValidRows = i
        If gValidRows = 0 Then
            Return False
        End If

        ' 時間記録が無いセグメントは無効とする！
        For i = 0 To gValidRows - 1
            If GlobalData(i, 1) = "-" Then
                ' The segment number shown in the message is zero-based.
                MessageBox.Show(i.ToString & "番目のセグメントに時間が記入されていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bNonSegTime = True
                Return False
            End If
        Next i
        '--------------------------------------------
        'テーブルデータを見やすくするためのゴミ取り処理
        For i = 0 To segMax
            gTIM(i) = "-:--"
            PID_CLAS(i) = "A"
            SS_DEG(i) = 0
            BUZ_DEG(i) = 0
        Next
        gTotalSecond = 0 ' 総所要秒数

        '===================================================
        '===================================================
        ' 各セグメントの所要秒数及び，時間表示データの処理
        '===================================================
        '===================================================
        Dim s As String
        Dim mSecs, hSecs As Integer
        Dim seg As String
        Dim period As Integer

        Dim maxT As Integer = 0

        Dim pvSt() As Date
        ReDim pvSt(gValidRows)

        For i = 0 To gValidRows - 1
            gTIM(i) = GlobalData(i, 1)
            s = GlobalData(i, 1)

            ' Date.Parse rejects an hour of 24 or more, so a five-character "HH:MM" is split
            ' first: "30:15" gives quotient 1 and remainder 6, "6:15" parses to 6 h 15 min, and
            ' the result is 6*3600 + 15*60 + 1*86400 = 108900 seconds. Strings of other lengths,
            ' such as "9:05", go straight to Date.Parse, so their hour must be below 24.
            If Len(s) = 5 Then
                '5文字の時はhを分に変換
                period = s.IndexOf(":")
                seg = s.Substring(0, period)
                hSecs = CInt(seg)
                If hSecs >= 24 Then
                    mSecs = hSecs \ 24      '商
                    hSecs = hSecs Mod 24      '余り
                    ' Substring(period, 3) keeps the colon and the two minute digits.
                    seg = hSecs.ToString & s.Substring(period, 3)
                    pvSt(i) = Date.Parse(seg)
                    gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60 + mSecs * 24 * 60 * 60
                Else
                    pvSt(i) = Date.Parse(GlobalData(i, 1))
                    gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60
                End If
            Else
                pvSt(i) = Date.Parse(GlobalData(i, 1))
                gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60
            End If

            gTotalSecond = gTotalSecond + gEachStepSecond(i)
            gSegRefTemp(i) = GlobalData(i, 0)
            PID_CLAS(i) = GlobalData(i, 14)
            SS_DEG(i) = GlobalData(i, 15)
            ' A blank or "-" in column 16 means no value, so 0 is stored instead of passing that
            ' text to CInt, which cannot convert it.
            If GlobalData(i, 16).Contains(" ") Or GlobalData(i, 16).Contains("-") Then
                BUZ_DEG(i) = 0     'デフォルト
            Else
                BUZ_DEG(i) = CInt(GlobalData(i, 16))
            End If
            If gSegRefTemp(i) > maxT Then
                maxT = gSegRefTemp(i)
            End If

        Next i

        ' With 108900 total seconds, hour is 30 and min is 15, giving "30時間15分"; leftover seconds
        ' are dropped and hours above 99 print with more digits.
        Dim hour As Long = gTotalSecond \ 60 \ 60
        Dim min As Long = (gTotalSecond - hour * 60 * 60) \ 60

        strTotalTime = hour.ToString("00") & "時間" & min.ToString("00") & "分"
        Return True
    End Function
    ''' <summary>
    ''' Parses the segment table exactly as cumu_Time does, but stores no PID class, SS or buzzer
    ''' values, then summarises the recorded rows in RecmainData.
    ''' </summary>
    Function rec_cumu_Time() As Boolean
        ' The reported minimum stays 5000 unless some record row has a smaller column-10 value.
        Dim minVac As String = 5000
        ' 有効セグメントの数を求める
        Dim i As Integer = 0
        Do Until mainData(i, 0) = "-"
            Dim j As Integer = 0
            Do
                GlobalData(i, j) = mainData(i, j)
                j = j + 1
            Loop While j <= 16
            i = i + 1
        Loop

        gValidRows = i
        If gValidRows = 0 Then
            Return False
        End If

        ' 時間記録が無いセグメントは無効とする！
        For i = 0 To gValidRows - 1
            If GlobalData(i, 1) = "-" Or GlobalData(i, 1) = "" Then
                MessageBox.Show(i.ToString & "番目のセグメントに時間が記入されていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bNonSegTime = True
                Return False
            End If
        Next i
        '--------------------------------------------
        'テーブルデータを見やすくするためのゴミ取り処理
        For i = 0 To segMax
            gTIM(i) = "-:--"
            PID_CLAS(i) = "A"
            SS_DEG(i) = 0
            BUZ_DEG(i) = 0
        Next
        gTotalSecond = 0 ' 総所要秒数

        '===================================================
        '===================================================
        ' 各セグメントの所要秒数及び，時間表示データの処理
        '===================================================
        '===================================================
        Dim s As String
        Dim mSecs, hSecs As Integer
        Dim seg As String
        Dim period As Integer

        Dim pvSt() As Date
        ReDim pvSt(gValidRows)

        ' Checked after the reset loop, so on this return the display arrays already hold their
        ' defaults and gTotalSecond is 0.
        If rec_gTableRow = 0 Then
            Return False
        End If

        For i = 0 To gValidRows - 1
            gTIM(i) = GlobalData(i, 1)
            s = GlobalData(i, 1)

            If Len(s) = 5 Then
                '5文字の時はhを分に変換
                period = s.IndexOf(":")
                seg = s.Substring(0, period)
                hSecs = CInt(seg)
                If hSecs >= 24 Then
                    mSecs = hSecs \ 24      '商
                    hSecs = hSecs Mod 24      '余り
                    seg = hSecs.ToString & s.Substring(period, 3)
                    pvSt(i) = Date.Parse(seg)
                    gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60 + mSecs * 24 * 60 * 60
                Else
                    pvSt(i) = Date.Parse(GlobalData(i, 1))
                    gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60
                End If
            Else
                pvSt(i) = Date.Parse(GlobalData(i, 1))
                gEachStepSecond(i) = pvSt(i).Hour * 60 * 60 + pvSt(i).Minute * 60
            End If

            gTotalSecond = gTotalSecond + gEachStepSecond(i)
            gSegRefTemp(i) = GlobalData(i, 0)
            If i = 0 Then
                ' Only the first segment's set value goes into Tempset.
                Tempset = GlobalData(i, 0)   'グラフ表示上限値をセグ-1番目の設定値
            End If

        Next i

        Dim hour As Long = gTotalSecond \ 60 \ 60
        Dim min As Long = (gTotalSecond - hour * 60 * 60) \ 60
        strTotalTime = hour.ToString("00") & "時間" & min.ToString("00") & "分"

        ' Column 3 of the last record row must split on ":" into at least two parts; "12:34" gives
        ' "12時間34分".
        Dim tdspl As String() = Split(RecmainData(rec_gTableRow - 1, 3), ":")
        ssTim = tdspl(0) & "時間" & tdspl(1) & "分"                     '記録のデータの終了時間のため、

        pvtem = 0
        sstem = 0
        For i = 0 To rec_gTableRow - 1
            RStepSecond(i) = RecmainData(i, 0)
            If RStepSecond(i) > pvtem Then
                pvtem = RStepSecond(i)
            End If
            RtmpPo(i) = RecmainData(i, 1)             '計算値　それより高い値があればその値を代入
            If RtmpPo(i) > sstem Then
                sstem = RtmpPo(i)
            End If

            '** 記録データからイベントの部分だけ16進に戻してアレイに入れる。
            Dim x As Integer = RecmainData(i, 9)
            If (x And &H1) Then
                recEvent(i, 0) = 1
            Else
                recEvent(i, 0) = 0
            End If
            If (x And &H2) Then
                recEvent(i, 1) = 1
            Else
                recEvent(i, 1) = 0
            End If
            If (x And &H4) Then
                recEvent(i, 2) = 1
            Else
                recEvent(i, 2) = 0
            End If
            If (x And &H8) Then
                recEvent(i, 3) = 1
            Else
                recEvent(i, 3) = 0
            End If
            If (x And &H10) Then
                recEvent(i, 4) = 1
            Else
                recEvent(i, 4) = 0
            End If
            If (x And &H20) Then
                recEvent(i, 5) = 1
            Else
                recEvent(i, 5) = 0
            End If

            ' 真空領域の最小値
            RVac(i) = RecmainData(i, 10)
            ' Compared as Double, so "80" counts as smaller than "5000", which a text comparison
            ' would not give.
            If CDbl(RVac(i)) < CDbl(minVac) Then
                minVac = RVac(i)
            End If
        Next

        ' CInt needs minVac to hold a number, either the 5000 start value or a recorded value.
        ssVac = CInt(minVac) & "Pa"

        Return True


    End Function

End Module
