' Runs the host window's recording setup, serial receive handling and timer logic.
' SaveRecivedata_as_name_Default lets the user pick a .run file, writes the pattern table to it
' through SaveFirst, and sets RecordFlg and FiFlg. While RecordFlg is set, closing the window is
' refused. MsPort_DataReceived runs on the serial port's thread and gathers fragments until CR and
' LF arrive. It then reshapes ACK, NAK and STX frames and hands each one to GetLineData on the UI
' thread with Invoke, stopping Timer3 each time and Timer4 for STX frames. Timer2, Timer3, Timer4
' and OnCheckTimer count ticks as watchdogs, while Timer1, Timer5 and WaitTimer each do one
' deferred step and disable themselves.
Imports Microsoft.Win32
Imports System.Text
Imports System.Threading
Imports System.IO
Imports System.IO.StreamReader
Imports System.Object

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the .run file only the first time, while FiFlg is False; after that a call just sets
    ''' RecordFlg again. The suggested name carries PROG_NO and today's date with no extension, and
    ''' the dialog's filter supplies .run. On cancel both flags stay False, so the next call prompts
    ''' again.
    ''' </summary>
    Private Sub SaveRecivedata_as_name()
        Dim dlgSaveFile As New SaveFileDialog
        If FiFlg = False Then
            dlgSaveFile.InitialDirectory = pbFolder
            dlgSaveFile.Filter = "ZENTEDEX75plus runファイル(*.run)|*.run"
            dlgSaveFile.FilterIndex = 1
            dlgSaveFile.Title = "保存先のファイルを選択してください"
            dlgSaveFile.RestoreDirectory = True
            dlgSaveFile.OverwritePrompt = True
            dlgSaveFile.CheckPathExists = True
            Dim Added As System.DateTime = System.DateTime.Today
            dlgSaveFile.FileName = "運転記録パターン" + PROG_NO + "_" & Added.Year & "年" & Added.Month & "月" & Added.Day & "日"
            If dlgSaveFile.ShowDialog() = DialogResult.OK Then
                RxStsdataFileName = dlgSaveFile.FileName  'sv name
                ' SaveFirst writes to RxStsdataFileName, so the name must be assigned on the line
                ' before.
                SaveFirst()  'open
                RecordFlg = True
                Ope_Rec_Str()
                FiFlg = True
            Else
                MessageBox.Show("ファイル保存がキャンセルされました。", "確認情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                RecordFlg = False
                FiFlg = False
            End If
        Else
            RecordFlg = True ' ﾌｧｲﾙ作成済んでいて　ﾘｾｯﾄを押された
        End If
    End Sub

    ''' <summary>
    ''' 運転記録ファイルの保存先を選択して記録を開始する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveRecivedata_as_name_Default()
        ' Differs from SaveRecivedata_as_name in three ways: the suggested name includes the time
        ' down to seconds plus .run, the dialog opens on FolderUnten, and a cancel restores the
        ' idle UI. Any exception, such as Directory.GetFiles on a missing FolderUnten, is shown in
        ' a message box instead of propagating.
        Try
            If FiFlg = False Then
                Dim dlgSaveFile As SaveFileDialog
                Dim Added As System.DateTime = System.DateTime.Now
                '日付　時刻
                Dim defaultFileName As String = "運転記録パターン" + PROG_NO + "_" & Added.Year & "年" & Added.Month & "月" & Added.Day & "日" & Added.Hour & "時" & Added.Minute & "分" & Added.Second & "秒" & ".run"
                Dim ArrayFileSch() As String = System.IO.Directory.GetFiles(FolderUnten, "*.run")

                dlgSaveFile = New SaveFileDialog() With {
                    .FileName = Path.GetFileName(defaultFileName),
                    .InitialDirectory = FolderUnten + "\",
                    .Filter = "ZENTEDEX75plus runファイル (*.run)|*.run",
                    .FilterIndex = 1,
                    .Title = "保存先のファイルを選択してください",
                    .RestoreDirectory = True,
                    .OverwritePrompt = True,
                    .CheckPathExists = True
                }
                If dlgSaveFile.ShowDialog(Me) = DialogResult.OK Then
                    Dim DirFullName As String = dlgSaveFile.FileName  'sv name
                    Dim pcd As String = ""

                    pcd = Path.GetDirectoryName(DirFullName)

                    Dim ipfin As String = Path_ini + "\ZENTEDEX_SYSTEM.INI"
                    Dim isec As String = "KDFCTL"
                    Dim ikey As String = "UNTENPATH"


                    ' Passes only the chosen folder, not the file name, to PutIniFile under
                    ' section KDFCTL and key UNTENPATH of the system INI file in Path_ini.
                    ' IniDataGet is then called.
                    PutIniFile(ipfin, isec, ikey, pcd)
                    Call IniDataGet()
                    ' Only the file name is kept here; recPlayFileName below joins it with
                    ' FolderUnten.
                    defaultFileName = Path.GetFileName(DirFullName)

                Else
                    ' On cancel, restores the idle state and leaves without creating a file. Run
                    ' start is enabled and stop disabled, editing, child forms and the data menus
                    ' come back, Timer4 stops, and chart label 8 shows DAS.
                    MessageBox.Show("ファイル保存がキャンセルされました。", "確認情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    RecordFlg = False
                    FiFlg = False
                    Unten_STart_True()
                    Unten_Stop_False()
                    Hensyuu_Disp_True()
                    Stop_Write_STS()

                    Child_True()
                    Timer4.Enabled = False
                    gbTriger = False
                    データ読込ToolStripMenuItem.Enabled = True
                    データ書込みToolStripMenuItem.Enabled = True
                    ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
                    NewForm_True()
                    CForm_ReadOnly_False()
                    gChartLabText(8) = DAS
                    gFormTime.pLabDisp(8).Text = gChartLabText(8)
                    Exit Sub
                End If
                recPlayFileName = FolderUnten + "\" + defaultFileName

                ' File.Create makes or truncates an empty file at recPlayFileName, and the Finally
                ' block closes it at once, even if creation fails partway.
                Dim log As System.IO.FileStream
                log = Nothing
                Try
                    log = File.Create(recPlayFileName)
                Finally
                    If Not log Is Nothing Then
                        DirectCast(log, IDisposable).Dispose()
                    End If
                End Try

                RxStsdataFileName = dlgSaveFile.FileName  'sv name
                SaveFirst()  'open
                RecordFlg = True
                Ope_Rec_Str()
                FiFlg = True
            Else
                ' With a file already made, recording is resumed. FiFlg is cleared, so the next
                ' call shows the dialog again.
                RecordFlg = True ' ﾌｧｲﾙ作成済んでいて　ﾘｾｯﾄを押された
                FiFlg = False
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Overwrites RxStsdataFileName in the system default ANSI encoding. It writes a header line of
    ''' gTablRows and 17, then the pattern text from cFormChild1, then gTablRows lines of mainData
    ''' columns 0 to 16, then a label line. For gTablRows = 2 the file has 5 lines. gTablRows must
    ''' not exceed 101, the row count of mainData.
    ''' </summary>
    Private Sub SaveFirst()
        Dim wkBuffer As String
        Dim SgName As String
        Dim L_CNT As Integer
        Dim C_CNT As Integer
        ' 保存するデータは記録データそのもの
        Using sr As New StreamWriter(RxStsdataFileName, False, System.Text.Encoding.Default)
            wkBuffer = gTablRows.ToString + "," + 17.ToString ' 100,17,を出し
            sr.WriteLine(wkBuffer)
            wkBuffer = cFormChild1.txtPattern.Text 'セットパターンを出し
            sr.WriteLine(wkBuffer)
            For L_CNT = 0 To (gTablRows - 1)  '読込む行数まで繰り返し
                wkBuffer = ""
                For C_CNT = 0 To 15 '1列目から16列まで読込む
                    wkBuffer = wkBuffer + mainData(L_CNT, C_CNT) + ","
                Next
                ' The seventeenth column ends the line without a trailing comma.
                wkBuffer = wkBuffer + mainData(L_CNT, 16)
                sr.WriteLine(wkBuffer)
            Next
            SgName = "設定温度,プロセス温度,SegTime,TotalTime,SS,PaTn,SEG,PID,MODE,EVout,VacOut"
            sr.WriteLine(SgName)
        End Using
    End Sub
#Region " Receive port "
    '通信器から信号を受取った後
    Private Sub MsPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles MsPort.DataReceived
        ' Runs on the SerialPort's event thread, so controls, timers and GetLineData are reached
        ' through Invoke, which waits for the UI thread to finish. A partial frame is kept in
        ' rxBuff across events, with rxCount counting fragments, until a chunk contains both CR
        ' and LF.
        Dim NewData As String
        Dim ACK As Integer
        Dim NAK As Integer
        Dim STX As Integer
        Dim ETX As Integer
        Dim CR As Integer
        Dim LF As Integer
        Dim inow As Integer
        ' Static locals keep their values between events. Each completed ACK, NAK or STX frame,
        ' and each error, resets them to empty and 0.
        Static rxBuff As String
        Static rxCount As Integer
        Dim delgetLineDatad As New getLineDataDelegate(AddressOf GetLineData)
        Dim SumX As Integer
        Dim aaF As Integer 'データ数
        Dim aaData As String '置換えデータ
        Dim kIDX As Integer
        Dim dstdat() As String
        Dim idx As Integer
        Try
            '通信中に　
            NewData = MsPort.ReadExisting

            ' Earlier fragments are joined with the new text only when the new text has no STX. A
            ' chunk bringing a new STX replaces whatever was buffered. InStr returns a 1-based
            ' position, or 0 when the character is absent.
            STX = InStr(1, NewData, Chr(cSTX))
            If rxCount > 0 Then
                If STX = 0 Then
                    rxBuff = rxBuff & NewData
                    NewData = rxBuff
                End If
            End If

            ACK = InStr(1, NewData, Chr(cACK))
            NAK = InStr(1, NewData, Chr(cNAK))
            STX = InStr(1, NewData, Chr(cSTX))
            ETX = InStr(1, NewData, Chr(cETX))
            CR = InStr(1, NewData, Chr(cCR))
            LF = InStr(1, NewData, Chr(cLF))

            ' inow holds the 1-based LF position and is also appended to the error message in the
            ' Catch.
            inow = LF
            SumX = NewData.Length

            If CR <> 0 And LF <> 0 Then
                If ACK <> 0 Then
                    gDataBuf = ""
                    ' Drops the leading control character and the trailing CR LF. For ACK, A, B,
                    ' CR, LF the LF is at position 5, so Substring(1, 2) gives AB and the line
                    ' passed on is ACKAB, with no comma, unlike the NAK form.
                    NewData = "ACK" & NewData.Substring(1, inow - 3)
                    Invoke(delgetLineDatad, NewData)
                    Timer3.Enabled = False
                    rxBuff = ""
                    rxCount = 0
                ElseIf NAK <> 0 Then
                    gDataBuf = ""
                    NewData = "NAK," & NewData.Substring(1, inow - 3)
                    Invoke(delgetLineDatad, NewData)
                    Timer3.Enabled = False
                    rxBuff = ""
                    rxCount = 0
                ElseIf STX <> 0 Then

                    ' Any text after the LF belongs to the next frame and is kept in gDataBuf.
                    gDataBuf = Mid(NewData, LF + 1, SumX - LF)
                    ' Strips STX, ETX, CR and LF. For STX, 1, comma, 2, ETX, CR, LF the length is
                    ' 7 and LF is at 7, so Substring(1, 3) gives 1,2 and the line becomes STX,1,2.
                    NewData = "STX," & NewData.Substring(1, LF - 4)
                    ' Frames are trimmed only in the idle command state. The split must yield at
                    ' least 12 fields, counting the leading STX; otherwise the index error falls
                    ' into the Catch. Field 11 is shortened to at most four characters, and fields
                    ' after 11 are dropped when the line is rebuilt.
                    If bComandFlag = eCmandFlag.bNone_flag Then
                        dstdat = Split(NewData, ",")

                        aaF = dstdat(11).Length
                        aaData = ""
                        'aaFがnバイト以上
                        If aaF > 4 Then
                            ' Lengths of 5 and more all give kIDX = 4, so field 11 is cut to its
                            ' first four characters.
                            Select Case aaF
                                Case 5
                                    kIDX = aaF - 1
                                Case 6
                                    kIDX = aaF - 2
                                Case 7
                                    kIDX = aaF - 3
                                Case 8
                                    kIDX = aaF - 4
                                Case 9
                                    kIDX = aaF - 5
                                Case Else
                                    kIDX = 4
                            End Select
                            dstdat(11) = dstdat(11).Substring(0, kIDX)
                        End If
                        For idx = 0 To 11
                            If idx = 0 Then
                                aaData = dstdat(idx)
                            Else
                                aaData = aaData & "," & dstdat(idx)
                            End If
                        Next
                        NewData = aaData
                    End If

                    Timer4.Enabled = False
                    ' GetLineData finishes on the UI thread before Timer3 is stopped and the
                    ' buffer is cleared.
                    Invoke(delgetLineDatad, NewData)
                    Timer3.Enabled = False
                    rxBuff = ""
                    rxCount = 0
                Else

                End If
            Else
                ' The first fragment of a frame starts the 1 s no-reply timer. Later fragments
                ' leave it running. A Forms timer ticks only on the thread that starts it, so it is
                ' started on the UI thread.
                If rxCount = 0 Then
                    Invoke(New MethodInvoker(Sub()
                                                 Timer3.Enabled = True
                                                 Timer3.Interval = 1000
                                             End Sub))
                End If
                ' When the new text was joined with the buffer above, NewData already holds every
                ' earlier fragment, so rxBuff keeps the whole partial frame.
                rxBuff = NewData
                rxCount = rxCount + 1

            End If
        Catch ex As Exception
            ' Clears the receive state so the next frame is parsed from scratch. Controls, timers
            ' and the message belong to the UI thread, so that part runs there.
            Invoke(New MethodInvoker(Sub()
                                         cFormChild1.Enabled = True
                                         Timer3.Enabled = False
                                         OnCheckTimer.Enabled = False
                                     End Sub))
            ' OnCheckTimer reads tysFlag; 0 makes it show the power-check message rather than the
            ' wrong-port one.
            tysFlag = 0
            rxBuff = ""
            rxCount = 0
            Invoke(New MethodInvoker(Sub()
                                         MsgBox(ex.Message & inow, , "データエラー：リトライしてください")
                                         File_True()
                                     End Sub))
        End Try
    End Sub
#End Region

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        RGForm()
    End Sub
#Region "口wait"
    ''' <summary>
    ''' Works as a one-shot: on its first tick it redraws gFormTime and gFormSegment when their
    ''' size-change flags are set and clears those flags, then disables itself. gFrmRecTime is
    ''' redrawn whenever its gbThisFormFlag is set, without checking size flags.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
#Region "口gft口"
        If Not IsNothing(gFormTime) Then
            With gFormTime
                If .gbThisFormFlag = True Then
                    If (.gXsize_Change Or .gYsize_Change) Then
                        .reRefGraph()
                        .gXsize_Change = False
                        .gYsize_Change = False
                    End If
                End If
            End With
        End If
#End Region
#Region "口gFormSegment口"
        If Not IsNothing(gFormSegment) Then
            With gFormSegment
                If .gbThisFormFlag = True Then
                    If (.gXsize_Change Or .gYsize_Change) Then
                        .ReRefGraph()
                        .gXsize_Change = False
                        .gYsize_Change = False
                        ' Records the X and Y combo texts in effect for this redraw.
                        .befCmbX = .CmbTime.Text
                        .befCmbY = .CmbYmax.Text
                    End If
                End If
            End With
        End If
#End Region
#Region "口GfrmRecTime口"
        If Not IsNothing(gFrmRecTime) Then
            With gFrmRecTime
                If .gbThisFormFlag = True Then
                    .reRefGraph()
                End If
            End With
        End If
#End Region

        Timer1.Enabled = False

    End Sub
#End Region
#Region "口AT'58'22'0d0ano0d0a口"
    ''' <summary>
    ''' Retries the automatic connection while bComandFlag is bCOM_En_flag. Every second tick it
    ''' decrements decN and resends with Send_port(decN), giving up once decN drops below 0.
    ''' Starting from decN = 3, sends go out with 2, 1 and 0, and the fourth step stops the timer
    ''' and reports failure.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        pTimeInterval += 1

        If bComandFlag = eCmandFlag.bCOM_En_flag Then
            If pTimeInterval > 1 Then
                pTimeInterval = 0
                decN -= 1
                If decN < 0 Then
                    '自動接続がOKでない場合
                    自動接続ToolStripMenuItem.Enabled = True
                    Timer2.Enabled = False
                    ' With the status label hidden, the failure appears in a message box;
                    ' otherwise it is shown only in the status label.
                    If Not ToolStripStatusLabelMsg.Visible Then

                        MessageBox.Show("自動接続できません..本体基板をご確認ください！", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Else
                        ToolStripStatusLabelMsg.Text = "自動接続できません..本体基板をご確認ください！"
                    End If

                    bPowerOn = False
                    Conect_Stp()
                    Tuusin_setudan()
                    Debug.WriteLine("★★Timer2.Enabled = False")
                    Exit Sub
                Else
                    Send_port(decN)

                    Debug.WriteLine("★★Timer2 再通信チェック:" & pTimeInterval)
                End If
            End If
        End If
    End Sub
#End Region
#Region "口電源入れてリンク確立後のチェック"

    ''' <summary>
    ''' Counts ticks after the link is started. Past 10 ticks it stops, clears pChekCnt and pComOn,
    ''' and tells the user what to check. tysFlag = 1 points to the port choice and disconnects; any
    ''' other value asks about power and stops the connection.
    ''' </summary>
    Private Sub OnCheckTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnCheckTimer.Tick
        pChekCnt += 1
        If pChekCnt > 10 Then
            OnCheckTimer.Enabled = False
            pChekCnt = 0
            If tysFlag = 1 Then
                Com_discone()
                MessageBox.Show("機器を接続しているPortと選択したPortが間違っていませんか。ご確認ください", "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("機器の電源が入っていますか。ご確認ください", "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Conect_Stp()
                Tuusin_setudan()
            End If
            pComOn = False
        End If

    End Sub
#End Region

    Private Sub sMainExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sMainExitToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        If Not IsNothing(cFormChild1) Then
            cFormChild1.Close()
        End If
        graph_False()
    End Sub

    ''' <summary>
    ''' No-reply watchdog, started at a 1000 ms interval by the first fragment of a frame. It stops
    ''' and warns once timCount passes 10. Every completed ACK, NAK or STX frame and every receive
    ''' error disables it.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        timCount += 1
        If timCount > 10 Then
            Timer3.Enabled = False
            MessageBox.Show("本体からの応答がありません。通信に問題が発生しましたので一度通信を切断し再接続を行って下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    'データ書込, データ読込み,  運転状態の管理
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        ' Counts ticks while running; past 60 it ends recording. If pCntLine is not 0, it passes
        ' gFileData and pCntLine - 1 to GWrte_data. It then restores the window control boxes, the
        ' run status and the idle menus, much like the cancel path of
        ' SaveRecivedata_as_name_Default.
        CountA += 1
        If CountA > 60 Then 'TimerIntervalは1000基本
            Timer4.Enabled = False
            RecordFlg = False
            gbTriger = False
            MessageBox.Show("本体からの運転記録の送信が止まりましたので運転記録の保存を終了します。", "エラー、運転終了？", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If pCntLine <> 0 Then
                GWrte_data(gFileData, pCntLine - 1)
            End If
            CountA = 0
            Me.ControlBox = True
            gFormTime.ControlBox = True
            cFormChild1.ControlBox = True
            With gFormTime
                .ToolStatusRun.Text = "運転停止"
                .ToolStatusRun.BackColor = Color.LightGray
            End With

            Unten_STart_True()
            Unten_Stop_False()
            Hensyuu_Disp_True()
            Child_True()
            gChartLabText(8) = DAS
            データ読込ToolStripMenuItem.Enabled = True
            データ書込みToolStripMenuItem.Enabled = True
            ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
            NewForm_True()
            CForm_ReadOnly_False()
        End If
    End Sub

    ''' <summary>
    ''' Disables itself and calls DialogItem on the first tick after being enabled.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Static tickCnt As Short
        tickCnt += 1
        If tickCnt > 0 Then
            Timer5.Enabled = False
            tickCnt = 0

            DialogItem()

        End If
    End Sub
#Region "Prgres "
    ''' <summary>
    ''' Sets the 0 to 100 range that WaitTimer's write steps fill through gSrcRow.
    ''' </summary>
    Private Sub Progres_Count()
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = 100
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Called after the last write step; it also restores the cursor and re-enables cFormChild1.
    ''' </summary>
    Private Sub Progres_reset()
        ToolStripProgressBar1.Value = 0
        Me.Cursor = Cursors.Default
        cFormChild1.Enabled = True
    End Sub
#End Region

#Region " ウィンドウクローズ時"

    ''' <summary>
    ''' Closing is refused while RecordFlg is set. Otherwise, if the first cell of mainData holds
    ''' anything but "-", the user must confirm. Yes ends the process at once with End, and No
    ''' cancels the close. Exceptions here are swallowed.
    ''' </summary>
    Private Sub MDI_hostForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If RecordFlg Then
            e.Cancel = True
        End If
        Dim kekka As System.Windows.Forms.DialogResult
        ' App終了DIAログ
        Try
            If e.Cancel = False Then
                '　「データが消えます。よろしいですか」対応
                If Not mainData(0, 0) = "-" Then
                    kekka = (MessageBox.Show("データが消えます。よろしいですか", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                    If kekka = Windows.Forms.DialogResult.Yes Then
                        'はい
                        Try
                            End

                        Catch exx As Exception
                            MessageBox.Show(exx.Message & "デバッグ用です", "注意", MessageBoxButtons.OK)
                        End Try

                    Else
                        e.Cancel = True
                    End If
                Else
                    ' With "-" in the first cell, the child form reference is dropped and the
                    ' close goes ahead.
                    cFormChild1 = Nothing
                End If
            End If
        Catch ex As Exception


        End Try
    End Sub
#End Region
#Region "FRM データ準備完了"
    ' MDI　コマンド信号待ち

    Private Sub WaitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitTimer.Tick
        ' Each bComandFlag case does one step and disables the timer, so one enabling handles one
        ' step. The RUN case returns the flag to bNone_flag, marks bSTS_StateFlag, and sends STS
        ' framed as STX, text, ETX, CR, LF.
        If bComandFlag = eCmandFlag.bRUN_flag Then
            bComandFlag = eCmandFlag.bNone_flag
            bSTS_StateFlag = True ' STS=OK
            Dim S As String = "STS"
            S = Chr(cSTX) + S + Chr(cETX) + Chr(cCR) + Chr(cLF)

            MsPort.Write(S)
            WaitTimer.Enabled = False
        End If
        'END->STS 後END +DD
        If bComandFlag = eCmandFlag.bEND_STOP_flag Then
            bComandFlag = eCmandFlag.bNone_flag
            WaitTimer.Enabled = False
        End If
        '電気炉の書込み
        If bComandFlag = eCmandFlag.bWrite_flag Then
            Denkiro_write()
            If gSrcRow = 0 Then
                File_false()
            End If
            ToolStripProgressBar1.Value = gSrcRow
            If gSrcRow = 100 Then
                Progres_reset()
                File_True()
            Else
                gwriteSeg += 1
                gSrcRow += 1
            End If
            WaitTimer.Enabled = False
        End If
    End Sub
#End Region
#Region " フォーム最終表示後 メニュー表示編成にて自動接続成功した場合　disconせず保留"

#Region "    「関連付けられたプログラムを見つける」関数"
    ''' <summary>
    ''' Bit flags following the Windows shell ASSOCF values, passed to AssocQueryString.
    ''' Init_ByExeName and Open_ByExeName share the value 2.
    ''' </summary>
    <Flags()> _
    Private Enum AssocF As Integer
        None = 0
        Init_NoRemapCLSID = &H1
        Init_ByExeName = &H2
        Open_ByExeName = &H2
        Init_DefaultToStar = &H4
        Init_DefaultToFolder = &H8
        NoUserSettings = &H10
        NoTruncate = &H20
        Verify = &H40
        RemapRunDll = &H80
        NoFixUps = &H100
        IgnoreBaseClass = &H200
        Init_IgnoreUnknown = &H400
        Init_FixedProgId = &H800
        IsProtocol = &H1000
        InitForFile = &H2000
    End Enum

    ''' <summary>
    ''' Selects which association string to query, numbered from 1 as in the Windows ASSOCSTR list;
    ''' Executable is 2.
    ''' </summary>
    Private Enum AssocStr As Integer
        Command = 1
        Executable
        FriendlyDocName
        FriendlyAppName
        NoOpen
        ShellNewValue
        DDECommand
        DDEIfExec
        DDEApplication
        DDETopic
        InfoTip
        QuickTip
        TileInfo
        ContentType
        DefaultIcon
        ShellExtension
        DropTarget
        DelegateExecute
        SupportedUriProtocols
        Max
    End Enum

    ''' <summary>ファイル名から関連付けられたプログラムを見つける</summary>
    ''' <param name="extName">ファイル名</param>
    ''' <returns>見つけたプログラム</returns>
    Public Shared Function FindAssociatedExecutable(ByVal extName As String) _
            As String

        ' Uses a two-call pattern. The first AssocQueryString call passes no buffer and only
        ' reports the needed length in characters. If the length stays 0, an empty string is
        ' returned. Otherwise a StringBuilder of that capacity is filled by the second call.
        Dim length As UInteger = 0
        AssocQueryString(AssocF.Init_IgnoreUnknown, AssocStr.Executable, _
            extName, Nothing, Nothing, length)
        If length = 0 Then
            Return String.Empty
        End If

        Dim progName As StringBuilder = New StringBuilder(CInt(length))
        AssocQueryString(AssocF.Init_IgnoreUnknown, AssocStr.Executable, _
            extName, Nothing, progName, length)
        Return progName.ToString()
    End Function

#End Region

    ''' <summary>
    ''' Once the window is first shown, it makes the status label visible and runs AutoComGetNo. Any
    ''' exception is ignored.
    ''' </summary>
    Private Sub MDI_hostForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ToolStripStatusLabelMsg.Visible = True
            Call AutoComGetNo()


        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub 受信データ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 受信データ保存ToolStripMenuItem.Click

    End Sub

    Public Delegate Sub ComOpenDelegate()

    ''' <summary>
    ''' Fields follow the Win32 RECT order: left, top, right, bottom.
    ''' </summary>
    Private Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    Public Enum etaskNo As Integer
        eTaskComEnable = 1
        eTaskRead = 2
        eTaskWrite = 3
        eTaskRun = 4
        eTaskStop = 5
        eTaskTmp = 6
        eTaskNon = 0
    End Enum

    ''' <summary>
    ''' Signature used to hand a received line to GetLineData through Invoke.
    ''' </summary>
    Public Delegate Sub getLineDataDelegate(ByVal rData As String)

End Class
