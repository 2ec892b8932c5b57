' Connects the host form to a furnace controller over a serial port and drives its menus to match
' connection and run state. The port is chosen either from the system port list or from a name
' kept in PortNameInit.txt beside the application. Every command is framed as Chr(cSTX) + text +
' Chr(cETX) + CR LF: MAQ status query, RUN, RDP, WDP, RES and END. Most menu handlers only set
' pTaskNo and call Check_powerOn, which sends MAQ and starts OnCheckTimer. CNTR_run_cmd and
' Denkiro_write then send whichever command bComandFlag selects. State is shared through fields
' such as MsPort, pComOn, tysFlag, cnnectFlag, hPortName, bComandFlag, pTaskNo and bPowerOn, so
' the order in which they are set matters.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Diagnostics

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    '子子フォームのシステムメニュー表示・非表示制御2010'12/12
    Private Sub Child_False()
        ' Disables the exit item and the graph-close item; Child_True re-enables them, for example
        ' after a failed END write in Stop_Write_STS.
        sMainExitToolStripMenuItem.Enabled = False
        閉じるgraphFileMenu.Enabled = False
    End Sub
    Private Sub Child_True()
        sMainExitToolStripMenuItem.Enabled = True
        閉じるgraphFileMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks the settings grid and pattern text box of cFormChild1; both this and
    ''' CForm_ReadOnly_False throw when cFormChild1 is Nothing.
    ''' </summary>
    Private Sub CForm_ReadOnly_True()
        cFormChild1.SettingTBL.ReadOnly = True
        cFormChild1.txtPattern.ReadOnly = True
    End Sub
    Private Sub CForm_ReadOnly_False()
        cFormChild1.SettingTBL.ReadOnly = False
        cFormChild1.txtPattern.ReadOnly = False
    End Sub

    'File_falseサブでは、子フォームのメニュ_FileEDIT非表示、編集不可能に設定2010'12/12
    Private Sub File_false()
        If cFormChild1.ControlBox = True Then
        End If
        ' Editing is locked first, then the whole menu bar and toolbar are disabled, leaving only
        ' the items not listed here usable.
        CForm_ReadOnly_True()
        FileMenu.Enabled = False
        電気炉pToolStripMenuItem.Enabled = False
        編集EToolStripMenuItem.Enabled = False
        GurafuToolStripMenuItem.Enabled = False
        WindowsMenu.Enabled = False
        HelpMenu.Enabled = False
        NewToolStripButton.Enabled = False
        OpenToolStripButton.Enabled = False
        SaveToolStripButton.Enabled = False
        PrintToolStripButton.Enabled = False
        PrintPreviewToolStripButton.Enabled = False
    End Sub
    ''File_True側以下実行後メニューバーの文字が表示されない2010'12/11
    Private Sub File_True()
        ' The Try covers everything, so an exception in CForm_ReadOnly_False (for example
        ' cFormChild1 being Nothing) skips every re-enable below and is silently swallowed.
        Try
            If cFormChild1.ControlBox = False Then
            End If
            CForm_ReadOnly_False()
            FileMenu.Enabled = True
            電気炉pToolStripMenuItem.Enabled = True
            編集EToolStripMenuItem.Enabled = True
            GurafuToolStripMenuItem.Enabled = True
            WindowsMenu.Enabled = True
            HelpMenu.Enabled = True
            NewToolStripButton.Enabled = True
            OpenToolStripButton.Enabled = True
            SaveToolStripButton.Enabled = True
            PrintToolStripButton.Enabled = True
            PrintPreviewToolStripButton.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The status, graph and STS-end flags are cleared before END is sent, so nothing acts on them
    ''' while the device stops; they are set back to True only if the write throws.
    ''' </summary>
    Public Sub Stop_Write_STS()
        bSTS_END_EnFlag = False
        bGraphFlag = False
        bSTS_StateFlag = False
        bComandFlag = eCmandFlag.bEND_STOP_flag


        Dim getcom As String = "END"
        ' Example frame: STX, "END", ETX, CR, LF; every command in this class uses the same
        ' framing.
        getcom = Chr(cSTX) + getcom + Chr(cETX) + vbCr + vbLf

        Try
            MsPort.Write(getcom)
        Catch ex As Exception
            ' A failed write means the port is gone, so the exit and graph-close items are
            ' restored and the user is told to reconnect from the furnace menu.
            Call Child_True()
            bSTS_END_EnFlag = True
            bGraphFlag = True
            bSTS_StateFlag = True
            MessageBox.Show("機器との通信接続が何らかの原因で切断されました。" + vbCrLf + "再度、メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。" + vbCrLf + _
                                                    "それでもつながらない場合は、本体の電源もしくは通信ケーブルの確認をお願いします。", "お願い", MessageBoxButtons.OK, _
                                                    MessageBoxIcon.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Appends sLdat(0) through sLdat(n) inclusive to RxStsdataFileName, so n is the last index,
    ''' not a count; the array needs at least n+1 entries, and n = -1 writes nothing but still
    ''' creates the file.
    ''' </summary>
    Public Sub GWrte_data(ByRef sLdat() As String, n As Integer)
        Dim ij As Integer
        ' True opens in append mode, and Encoding.Default writes in the system ANSI code page.
        Using writer As New StreamWriter(RxStsdataFileName, True, Encoding.Default)
            For ij = 0 To n
                writer.WriteLine(sLdat(ij))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Redraws the chart, then consumes bGraphFlag once: while it is set, the recording state
    ''' RecordFlg is copied into gbTriger and the flag is cleared, so later calls leave gbTriger
    ''' alone.
    ''' </summary>
    Public Sub GraphUpdate()
        gFormTime.chartFormDisp()
        If bGraphFlag = True Then
            bGraphFlag = False
            If RecordFlg = True Then
                gbTriger = True
            Else
                gbTriger = False
            End If
        End If
        ' The plotting routines on gFormTime run in this fixed order on each update; gFormTime
        ' must already exist.
        gFormTime.Count2()
        gFormTime.Graph_ten2()
        gFormTime.Graph_ten3()
        gFormTime.Graph_VOnten2()
        gFormTime.Graph_ROnten2()
        gFormTime.Graph_G1Onten2()
        gFormTime.Graph_G2Onten2()
        gFormTime.Graph_E1Onten2()
        gFormTime.Graph_E2Onten2()
        ' g_ptx counts updates since Reset_data zeroed it; the stop handler checks g_ptx > 2 to
        ' decide whether to clear the display.
        g_ptx = g_ptx + 1
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reopens MsPort on optPorts(numb) and sends MAQ; there is no Try, so an invalid index or a
    ''' failed Open propagates to the caller.
    ''' </summary>
    Private Sub Send_port(numb As Integer)
        Dim writestr As String
        ' SerialPort rejects a PortName change while open, so the port is closed first; this same
        ' Close-then-rename order is kept wherever the port is switched.
        MsPort.Close()
        MsPort.PortName = optPorts(numb)
        MsPort.Open()
        bComandFlag = eCmandFlag.bCOM_En_flag
        writestr = "MAQ"
        writestr = Chr(cSTX) + writestr + Chr(cETX) + vbCr + vbLf
        MsPort.Write(writestr)
        pTaskNo = etaskNo.eTaskComEnable
        Exit Sub
    End Sub
    ''' <summary>
    ''' Chooses a port by comparing the highest index of the current port list with firstN, which
    ''' holds the count at startup; UBound returns -1 for an empty list.
    ''' </summary>
    Private Sub AutoComGetNo()
        Dim portNames() As String

        Try
            portNames = SerialPort.GetPortNames  '利用可能なシリアルポート名の配列を取得する
            Dim sposs As Integer
            'USBポートの数 (起動時に buhinZENTEDEX-65 にUSBが挿入されていれば)
            sposs = UBound(portNames)
            ' Baud rate, data bits, stop bits and parity are applied before any Open below.
            MsPort_init()  'ポート設定値
            '接続されていなくてもシステムポートが1個あるので2以上
            If sposs > firstN Then
                'USB 挿入数
                If sposs - firstN = 1 Then  '後にシステムポート＋１挿入
                    ' Exactly one more port than at startup: the last listed name is taken as the
                    ' device. Example: firstN = 0 and ports {COM1, COM3} give sposs = 1, so COM3
                    ' is opened and decN = 1.
                    MsPort.Close()
                    MsPort.PortName = portNames(sposs)
                    decN = sposs
                    MsPort.Open()
                    ' Called while pComOn is still False, because MsPort_name_File does nothing
                    ' once pComOn is True.
                    MsPort_name_File(decN)
                    Conect_str()
                    Tuusin_setuzoku()
                    pComOn = True
                ElseIf sposs - firstN > 1 Then
                    ' With two or more new ports the device cannot be told apart, so the
                    ' connection is dropped and the user is asked to unplug and power-cycle.
                    pComOn = False
                    MsPort.Close()
                    ' Conect_Stp runs only when the status label already shows text.
                    If ToolcomStatus.Text = "" Then
                        Tuusin_setudan()
                        Unten_STop_Start_False()
                    Else
                        Conect_Stp()
                        Tuusin_setudan()
                        Unten_STop_Start_False()
                    End If
                    MessageBox.Show("本体基板のUSBケーブルを抜いて電源を入れ直してください", "お願い", MessageBoxButtons.OK)
                End If
            ElseIf sposs = firstN Then    '起動時に USBコネクタ 挿入がなかった場合 システムポート１個
                '再度ポートを開き、APQ返信を返答があればオープン、なければエラー終了
                decN = sposs
                ' No new port: it retries optPorts(decN), and an Open failure is swallowed, so
                ' IsOpen alone decides whether MAQ is sent.
                MsPort.Close()
                Try
                    MsPort.PortName = optPorts(decN)
                    bComandFlag = eCmandFlag.bCOM_En_flag
                    MsPort.Open()
                Catch ex As Exception    'VBエラー処理開始 
                End Try
                'シリアルポートがオープンであれば
                If MsPort.IsOpen = True Then
                    Dim writestr1 As String
                    writestr1 = "MAQ"
                    writestr1 = Chr(cSTX) + writestr1 + Chr(cETX) + vbCr + vbLf
                    MsPort.Write(writestr1)
                Else
                End If
                ' Timer2 is started whether or not the port opened; ComOpenTaskProc waits for
                ' Timer2 to turn off.
                pTaskNo = etaskNo.eTaskComEnable
                Timer2.Enabled = True
            Else
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Polls once per second for up to 11 passes (i runs 1 to 11) and calls ComOpenSub the first
    ''' time Timer2 is disabled; on timeout it ends without opening. Because it sleeps, it belongs
    ''' off the UI thread, and ComOpenProc marshals back on its own.
    ''' </summary>
    Private Sub ComOpenTaskProc()
        Dim i As Integer = 0
        Try
            'Start
            Debug.WriteLine("★★ComOpenTaskProc Start:" & Now())
            i = 0
            Do
                Threading.Thread.Sleep(1000)

                If Timer2.Enabled = False Then
                    ComOpenSub()
                    Exit Do
                End If
                i = i + 1
            Loop Until i > 10
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'End
        Debug.WriteLine("★★ComOpenTaskProc End  :" & Now())
    End Sub

    ''' <summary>
    ''' Target of ComOpenDelegate; on the UI thread InvokeRequired is False, so the re-entry through
    ''' Invoke does not loop.
    ''' </summary>
    Public Sub ComOpenSub()
        ComOpenProc()
    End Sub

    ''' <summary>
    ''' Invoke blocks the calling worker thread until the UI thread has run ComOpenSub.
    ''' </summary>
    Public Sub ComOpenProc()
        If Me.InvokeRequired Then
            'ラップとして呼び出し
            Me.Invoke(New ComOpenDelegate(AddressOf ComOpenSub))
        Else
            'コントロールの書き込み操作
            'USBポートの数 (起動時に buhinZENTEDEX-65 にUSBが挿入されていれば)
            decN = firstN
            MsPort_init()  'ポート設定値
            MsPort_name_File(decN)
            Try
                MsPort.Close()
                MsPort.PortName = hPortName
                MsPort.Open()
                ' Clearing bPowerOn lets Check_powerOn send MAQ.
                bPowerOn = False
                ' When tysFlag is 1, the connection is confirmed through the MAQ exchange;
                ' otherwise it is marked connected at once and the menus are updated.
                If tysFlag = 1 Then
                    pTaskNo = etaskNo.eTaskComEnable
                    Check_powerOn()               '①オ－プン時にAPQコマンド送信 返信をチェックタイマー起動
                Else
                    Conect_str()
                    pComOn = True
                    Tuusin_setuzoku()             '通信メニュー項目編集
                    If Not IsNothing(gFormTime) Then
                        If gFormTime.gbShowForm = True Then
                            Unten_STart_True()
                            データ読込ToolStripMenuItem.Enabled = False
                            データ書込みToolStripMenuItem.Enabled = False
                        End If
                    End If
                End If
            Catch ex As Exception
                ' A failed Open forces the port-selection dialog below.
                cnnectFlag = False
            End Try


            ' Runs when the saved name did not match or Open failed: an active connection is torn
            ' down, then FrmComNo lets the user pick a port, and the port is reopened from
            ' hPortName, so the choice must end up there.
            If cnnectFlag = False Then
                If pComOn = True Then
                    pComOn = False
                    MsPort.Close()
                    If tysFlag = 0 Then Conect_Stp()  '通信処理状態バー
                    Tuusin_setudan()  '通信メニュー項目編集
                    Unten_STop_Start_False()
                End If

                FrmComNo.ShowDialog()
                Try
                    ' The saved port may have been opened above: SerialPort refuses a PortName change while open.
                    MsPort.Close()
                    MsPort.PortName = hPortName
                    MsPort.Open()
                    'ツールバー右端表示切替後
                    pTaskNo = etaskNo.eTaskComEnable
                    bComandFlag = eCmandFlag.bCOM_En_flag     '2011/04/26
                    Check_powerOn()

                    ' Overwrites PortNameInit.txt with the chosen name, so the next ComOpenProc
                    ' finds a match and skips the dialog.
                    Using writer As New StreamWriter(FilName, False, Encoding.Default)
                        writer.WriteLine(hPortName)
                    End Using

                Catch ex As Exception
                    ' On failure the port is closed, tysFlag is set to 1 so the next attempt
                    ' verifies with MAQ, and the menus return to the disconnected state.
                    Com_discone()
                    pTaskNo = etaskNo.eTaskNon
                    tysFlag = 1
                    Conect_Stp()  '通信処理状態バー
                    Tuusin_setudan()  '通信メニュー項目編集
                    Unten_STop_Start_False()

                    MessageBox.Show(ex.Message, "エラー01", MessageBoxButtons.OKCancel,
                                    MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub


    '**********************************************************************
    '
    '    自動接続
    '
    '**********************************************************************
    Private Sub 自動接続ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自動接続ToolStripMenuItem.Click
        ' The menu item disables itself so a second click cannot start another scan, and tysFlag =
        ' 1 selects the MAQ-verified path.
        ToolStripStatusLabelMsg.Text = ""
        ToolStripStatusLabelMsg.Visible = False
        自動接続ToolStripMenuItem.Enabled = False
        tysFlag = 1
        Call AutoComGetNo()
    End Sub


    '**********************************************************************
    '
    '    通信
    '
    '**********************************************************************
    Private Sub 通信ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 通信ToolStripMenuItem.Click
        ' Called on the UI thread, so ComOpenProc runs directly without Invoke.
        ComOpenSub()
    End Sub


#Region "Port"

    ''' <summary>
    ''' Stores the port name that ComOpenProc opens; GetPortNo returns it.
    ''' </summary>
    Public Sub SetPortNo(ByVal sCOM As String)
        hPortName = sCOM
    End Sub

    Public Function GetPortNo() As String
        Return hPortName
    End Function
    ''' <summary>
    ''' Does nothing while connected. If the file exists, its first line goes into hPortName; a
    ''' match with optPorts(numb) sets cnnectFlag True, otherwise the file is rewritten with
    ''' optPorts(numb) and cnnectFlag is False. Example: file holds COM3, optPorts(numb) is COM4, so
    ''' hPortName becomes COM4 and the dialog path follows. A missing file is created, and hPortName
    ''' is left unchanged. IO errors set tysFlag to 0.
    ''' </summary>
    Private Sub MsPort_name_File(numb As Integer)
        If pComOn = True Then Exit Sub
        FilName = AppPath & "\PortNameInit.txt"
        If File.Exists(FilName) Then
            Try
                '読み込みテスト(1行つづ)
                Using sr As New StreamReader(FilName, System.Text.Encoding.Default)
                    ' ReadLine returns Nothing for an empty file, and VB string = treats Nothing
                    ' as "", so it will not match a real port name.
                    hPortName = sr.ReadLine   '1行単位で読み込むストリームリーダー
                End Using
                If hPortName = optPorts(numb) Then
                    cnnectFlag = True
                Else
                    Try
                        hPortName = optPorts(numb)
                        File.WriteAllText(FilName, hPortName)
                        cnnectFlag = False
                    Catch ex As Exception
                        tysFlag = 0
                    End Try
                End If
            Catch ex As Exception
                tysFlag = 0
                cnnectFlag = False
            End Try
        Else
            Dim WFileData As System.IO.StreamWriter
            Try
                WFileData = My.Computer.FileSystem.OpenTextFileWriter(FilName, True)
                WFileData.WriteLine(optPorts(numb))
                WFileData.Close()
                cnnectFlag = False
            Catch ex As Exception
                tysFlag = 0
            End Try
        End If
    End Sub
#End Region

    '通信切断ルーチン
    Private Sub Com_discone()
        Try
            MsPort.Close()
            If ToolcomStatus.Text = "通信中" Then Conect_Stp()
            pComOn = False
            Tuusin_setudan()
            Unten_STop_Start_False()

        Catch ex As Exception
        End Try
    End Sub
    'リセットルーチン
    Public Sub Reset_data()
        ' Both bounds are inclusive, so each array needs MAX_MEMORY + 1 rows and goEvent needs six
        ' columns (0 to 5); gFormTime must exist for the counter resets.
        For r As Long = 0 To MAX_MEMORY
            gPVTemp(r) = 0.0
            gPVTime(r) = 0
            gGraphYVaccum(r) = 0.0
            For c As Short = 0 To 5
                goEvent(r, c) = 0
            Next
        Next
        gFormTime.CountTi = 0
        gFormTime.CountEv = 0
        g_ptx = 0
    End Sub

    ''' <summary>
    ''' An exception here is swallowed, so an invalid PBR or PDB leaves the earlier setting in
    ''' place.
    ''' </summary>
    Private Sub MsPort_init()
        Try
            With MsPort
                'ボーレート:1秒間に送受信可能なbit数です。
                .BaudRate = PBR
                'データビット：一度に送受信するデータのbit数です。
                .DataBits = PDB

                ' Frame format is one stop bit and even parity; a ReceivedBytesThreshold of 1
                ' raises DataReceived as soon as one byte arrives.
                .StopBits = StopBits.One
                .ReceivedBytesThreshold = 1

                '    パリティ：データが間違っていないかを調べるための手段です。
                '          通信時にエラーが起きないことが保証された環境では設定する必要はありません。
                .Parity = IO.Ports.Parity.Even
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After a manual disconnect, tysFlag = 1 makes the next ComOpenProc confirm the device with
    ''' MAQ.
    ''' </summary>
    Private Sub 通信OFFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 通信OFFToolStripMenuItem.Click
        Try
            If MsPort.IsOpen Then
                Call Com_discone()
                tysFlag = 1
            Else
                MessageBox.Show("既に通信は切れています。", "情報", MessageBoxButtons.OK)
                Call Conect_Stp()                             '通信未接続状態バー
                Call Tuusin_setudan()                         '通信メニュー項目編集
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ver_Form.Show()
    End Sub

    'ｸﾞﾗﾌ(閉じる)--------------------------
    Private Sub 閉じるgraphFileMenu_Click(sender As Object, e As EventArgs) Handles 閉じるgraphFileMenu.Click
        ' Closes whichever MDI child is active, not only a graph window.
        Dim ActiveForm As Form = Me.ActiveMdiChild
        If ActiveForm Is Nothing Then
        Else
            ActiveForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page in the program associated with .html. A nonempty Arguments value means
    ''' the previous help process is still running, so its window is asked to close first.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        Try
            Dim Req As String
            Dim strDispStr As String = Path.Combine(AppPath, "ZENTEDEX-75Plus通信ｿﾌﾄHelp", HelpFilePath)

            ToolStripStatusLabelMsg.Text = ""
            If Helpproc.StartInfo.Arguments <> "" Then Helpproc.CloseMainWindow()

            '「ヘルプ」メニューが選択されたら、
            ' .html に関連付けされた実行形式ファイル名を取得する
            Req = FindAssociatedExecutable(".html")

            Helpproc.StartInfo.FileName = Req

            '「ヘルプ」に表示するhtmlファイル名をダブルコーテーションでくくってセットする
            Helpproc.StartInfo.Arguments = """" + strDispStr + """"

            Helpproc.SynchronizingObject = Me
            ' Removing before adding keeps exactly one Exited subscription however often help is
            ' opened; SynchronizingObject raises Exited on the UI thread.
            RemoveHandler Helpproc.Exited, AddressOf Helpproc_Exited
            AddHandler Helpproc.Exited, AddressOf Helpproc_Exited

            Helpproc.EnableRaisingEvents = True

            ' Startメソッドを使えば拡張子に関連付けられたアプリケーションを開くことも出来る
            Helpproc.Start()

        Catch ex As Exception
            ' Any failure, including a missing .html association, shows the missing-help-folder
            ' message.
            MessageBox.Show("既存の場所にKDF-75Plus通信ｿﾌﾄHelpフォルダーがありません。" + vbCrLf + _
                            "元の名前にもどすか、HELPフォルダーが無ければ再度プログラムをインストールしなおして下さい。", "お願い", MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing Arguments tells the next help click that there is no window left to close.
    ''' </summary>
    Private Sub Helpproc_Exited(sender As Object, e As EventArgs)
        'ヘルプが閉じられたので、次の「ヘルプ」では閉じる処理をしない
        Helpproc.StartInfo.Arguments = ""
    End Sub


#Region "Commpand"

    '運転状態の問い合わせコマンド（MAQ）送信
    Public Sub Check_powerOn()
        ' Sends MAQ only when the port is open and bPowerOn is False, then starts OnCheckTimer
        ' with pChekCnt = 1; a write exception is swallowed and the timer is not started.
        Dim writestr As String
        If MsPort.IsOpen = True Then

            If Not bPowerOn Then

                bComandFlag = eCmandFlag.bCOM_En_flag
                writestr = "MAQ"
                writestr = Chr(cSTX) + writestr + Chr(cETX) + vbCr + vbLf
                Try
                    MsPort.Write(writestr)
                    OnCheckTimer.Enabled = True
                    pChekCnt = 1
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    '**********************************************************************
    '
    '    運転開始
    '
    '**********************************************************************
    Private Sub 運転開始ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 運転開始ToolStripMenuItem.Click
        ' Starting is refused while the edit view has changes (bEditDo), and the user must confirm
        ' the PROG_NO pattern first.
        ToolStripStatusLabelMsg.Text = ""

        '2011/04/22
        If MsPort.IsOpen = True Then
            If cFormChild1.bEditDo = True Then
                MessageBox.Show("編集画面の内容が変更されています。" + vbCrLf + "データを再度読込みしてください。", "お願い", MessageBoxButtons.OK, _
                                                 MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim myResult As DialogResult = MessageBox.Show("パターン番号 【" & PROG_NO & "】で運転開始をしてよろしいですか", "確認", _
                                                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If myResult = Windows.Forms.DialogResult.OK Then
                ' pTaskNo records the pending task; the actual RUN is sent by CNTR_run_cmd once
                ' bComandFlag is bRUN_flag.
                pTaskNo = etaskNo.eTaskRun
                Call Check_powerOn()
            Else
                ' Cancelling clears both the pending task and the command flag so no stray command
                ' is sent.
                pTaskNo = etaskNo.eTaskNon
                bComandFlag = eCmandFlag.bNone_flag
                Exit Sub
            End If
        Else
            MessageBox.Show("機器との通信接続が出来ていません。" + vbCrLf + "メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。", "お願い", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
            Call Conect_Stp()                             '通信未接続状態バー
            Call Tuusin_setudan()                         '通信メニュー項目編集
            Exit Sub
        End If
    End Sub

    '**********************************************************************
    '
    '    データ読込
    '
    '**********************************************************************
    Private Sub データ読込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles データ読込ToolStripMenuItem.Click
        ' SCo and befTim are zeroed before the read starts, then MAQ is sent with pTaskNo =
        ' eTaskRead.
        Tool_REC_Status.Text = ""
        ToolStripStatusLabelMsg.Text = ""

        If MsPort.IsOpen = True Then
            pTaskNo = etaskNo.eTaskRead
            SCo = 0
            befTim = 0
            Call Check_powerOn()
        Else
            MessageBox.Show("機器との通信接続が出来ていません。" + vbCrLf + "メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。", "お願い", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
            Call Conect_Stp()                             '通信未接続状態バー
            Call Tuusin_setudan()                         '通信メニュー項目編集
            Exit Sub
        End If
    End Sub

#End Region

    '主操作(データの読込み、書換え)
    Public Sub CNTR_run_cmd()
        ' Sends the command matching bComandFlag: RUN or RDP with PROG_NO, or WDP with the pattern
        ' text; any other flag returns without sending.
        Try

            Dim Req As String
            If bComandFlag = eCmandFlag.bRUN_flag Then        'データ入力
                If gPattNo = "" Then
                End If
                Req = "RUN," & PROG_NO

                Req = Chr(cSTX) & Req & Chr(cETX) + vbCr + vbLf
                MsPort.Write(Req)
            ElseIf bComandFlag = eCmandFlag.bRDP_flag Then    'データ読込み（Read)
                ' A read always starts from a fresh child form; the old one is closed and
                ' released.
                If Not IsNothing(cFormChild1) Then
                    cFormChild1.Close()
                    cFormChild1 = Nothing   'メモリ解放
                End If

                cFormChild1 = New sMainForm
                Me.IsMdiContainer = True            'MDI対応フォームにする 

                cFormChild1.MdiParent = Me          'MDIの親Form
                AddHandler cFormChild1.FormClosing, AddressOf cFormChild1_FormClosing
                cFormChild1.SettingTable_doFormat()  ' 新規データタイトル作成

                bLoadFormChild = True
                recDataFileName = ""
                Call graph_False()
                USFlg = False

                編集EToolStripMenuItem.Visible = True

                gSrcRow = 0

                USFlg = True  '2011/05/07
                csvFlg = False                       '2011/04/17
                runFlg = False

                cFormChild1.SettingTable_doFormat()

                ' The wait cursor and disabled child form stay in place after a successful send;
                ' only the Catch below restores them here.
                Me.Cursor = Cursors.WaitCursor  'マウスポインタを砂時計に変更
                cFormChild1.Enabled = False
                Req = "RDP," & PROG_NO
                Req = Chr(cSTX) & Req & Chr(cETX) + vbCr + vbLf

                MsPort.Write(Req)

            ElseIf bComandFlag = eCmandFlag.bWrite_flag Then   'データ書込み（Write)

                gwriteSeg = 0
                gSrcRow = 0
                Dim datasegment As String
                Me.Cursor = Cursors.WaitCursor  'マウスポインタを砂時計に変更
                cFormChild1.Enabled = False

                ' Empty pattern text still sends a trailing comma. Example: PROG_NO 5 and text ABC
                ' give STX "WDP,5,ABC" ETX CR LF.
                If cFormChild1.txtPattern.Text = "" Then
                    Req = "WDP," & PROG_NO & "," & ""
                Else
                    datasegment = cFormChild1.txtPattern.Text
                    Req = "WDP," & PROG_NO & "," & datasegment
                End If

                Req = Chr(cSTX) & Req & Chr(cETX) + vbCr + vbLf

                ' The exact frame is copied to the clipboard before sending; a clipboard exception
                ' goes to the Catch, and the frame is not sent.
                Clipboard.SetText(Req)

                MsPort.Write(Req)

            Else
                Exit Sub
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            cFormChild1.Enabled = True
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Sends row gSrcRow of mainData as segment gwriteSeg; row 100 ends the write by clearing
    ''' bComandFlag. Neither gSrcRow nor gwriteSeg changes here, so the caller must advance them
    ''' between calls.
    ''' </summary>
    Private Sub Denkiro_write()

        Dim sdata As String

        Dim Req As String
        Dim sval As String
        Dim nums As Integer
        If gSrcRow = 100 Then
            bComandFlag = eCmandFlag.bNone_flag

            Exit Sub
        End If
        Dim Row As Integer = gSrcRow
        Dim num As Integer
        ' The segment number is two digits: 3 becomes 03.
        sval = gwriteSeg.ToString("00")
        Dim k As Integer
        Dim n As Integer
        For ij As Integer = 0 To cFormChild1.pbCols - 1
            Select Case ij
                Case 0
                    sdata = mainData(Row, ij)
                    If sdata = "-" Then
                        srcData(ij) = "9999"
                    Else
                        ' Column 0 is a whole number padded to four digits, so 25 becomes 0025;
                        ' "-" becomes 9999, and non-numeric text throws InvalidCastException,
                        ' which is not caught here.
                        num = mainData(Row, ij)
                        srcData(ij) = num.ToString("0000")
                    End If
                Case 1 To 13
                    sdata = mainData(Row, ij)
                    If sdata = "-" Then
                        srcData(ij) = "9999"
                    Else
                        n = sdata.Length
                        k = sdata.IndexOf(":")
                        ' Times become HHMM using the colon position k: "1:30" (k = 1) gives 0130,
                        ' and "12:05" (k = 2) gives 1205. Any other length leaves srcData(ij)
                        ' holding the value from the previous row.
                        If n = 4 Then
                            srcData(ij) = "0" + sdata.Substring(k - 1, 1) + sdata.Substring(k + 1, 2)
                        ElseIf n = 5 Then
                            srcData(ij) = sdata.Substring(k - 2, 2) + sdata.Substring(k + 1, 2)
                        Else

                        End If
                    End If
                Case 14
                    sdata = mainData(Row, ij)
                    ' An A in column 14 is sent as 10; any other value is sent as it is.
                    If sdata = "A" Then
                        srcData(ij) = "10"
                    Else
                        srcData(ij) = sdata
                    End If
                Case 15
                    sdata = mainData(Row, ij)
                    n = sdata.Length
                    ' Columns 15 and 16 are padded to two characters, so 7 becomes 07; longer
                    ' values keep the previous srcData entry.
                    If n = 1 Then
                        srcData(ij) = "0" + sdata
                    ElseIf n = 2 Then
                        srcData(ij) = sdata
                    Else

                    End If
                Case 16
                    sdata = mainData(Row, ij)
                    n = sdata.Length
                    If n = 1 Then
                        srcData(ij) = "0" + sdata
                    ElseIf n = 2 Then
                        srcData(ij) = sdata
                    Else
                    End If
            End Select

        Next

        ' Example: segment 03 gives "WDP,<PROG_NO>,03,0025,0130,…", with one field per column up
        ' to pbCols - 1.
        Req = "WDP," & PROG_NO & "," & sval

        For nums = 0 To cFormChild1.pbCols - 1
            Req = Req & "," & srcData(nums)
        Next

        Req = Chr(cSTX) & Req & Chr(cETX) + vbCr + vbLf

        Clipboard.SetText(Req)


        MsPort.Write(Req)

    End Sub
#Region "PrintPreviewDialog"
    ''' <summary>
    ''' Three flags trim the preview toolbar over successive loads. The first load removes the items
    ''' at 0, 2, 3 and 4 in turn; because indices shift, these are the original items 0, 3, 5 and 7.
    ''' It then closes the dialog and starts Timer5. Each later load removes two more items. Every
    ''' removal needs enough items left, or it throws.
    ''' </summary>
    Private Sub PrintPreviewDialog1_Load(sender As Object,
                                         e As EventArgs) Handles PrintPreviewDialog1.Load

        ' Controls(1) is the preview's ToolStrip on .NET; Mono's preview has a ToolBar instead, so
        ' printToolStrip is Nothing there and only the item removals are skipped.
        Dim printToolStrip As ToolStrip = _
            TryCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip)

        ' PPFlag is checked before PrintPreVFlg is handled, so the PPFlag set at 755 only takes
        ' effect on the next load.
        If PPFlag = True Then
            printToolStrip?.Items.RemoveAt(1)
            printToolStrip?.Items.RemoveAt(2)
            PPFlag = False
        End If

        If PrintPreVFlg = True Then
            printToolStrip?.Items.RemoveAt(1)
            printToolStrip?.Items.RemoveAt(2)
            PrintPreVFlg = False

            PrintPreviewDialog1.Close()
            Timer5.Enabled = True
            PPFlag = True
        End If

        If print_toolbar_flg = False Then
            printToolStrip?.Items.RemoveAt(0)
            printToolStrip?.Items.RemoveAt(2)
            printToolStrip?.Items.RemoveAt(3)
            printToolStrip?.Items.RemoveAt(4)

            print_toolbar_flg = True

            PrintPreviewDialog1.Close()
            Timer5.Enabled = True
            PrintPreVFlg = True

        End If

    End Sub

    Private Sub DialogItem()

        ' Opens the preview modally, which raises the Load handler above.
        PrintPreviewDialog1.ShowDialog()
    End Sub

#End Region


    'データ書込み処理
    Private Sub データ書込みToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles データ書込みToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""

        ' A "-" in the first cell means no pattern data is loaded, so the write is refused before
        ' anything is sent.
        If mainData(0, 0) = "-" Then
            ToolStripStatusLabelMsg.Text = "データを読込んでください。"
            Exit Sub
        End If

        If MsPort.IsOpen = True Then
            pTaskNo = etaskNo.eTaskWrite
            Call Check_powerOn()
            Exit Sub
        Else
            MessageBox.Show("機器との通信接続が出来ていません。" + vbCrLf + "メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。", "お願い", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
            Call Conect_Stp()                             '通信未接続状態バー
            Call Tuusin_setudan()                         '通信メニュー項目編集
            Exit Sub
        End If

    End Sub


    '**********************************************************************
    '
    '    運転停止
    '
    '**********************************************************************
    Private Sub 運転停止ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 運転停止ToolStripMenuItem.Click
        ' MsgBoxResult.Yes and DialogResult.Yes share the value 6, so comparing the MessageBox
        ' result with MsgBoxResult works.
        Dim msgstr As MsgBoxResult

        ToolStripStatusLabelMsg.Text = ""

        If MsPort.IsOpen = True Then
            msgstr = MessageBox.Show("運転停止を行います。よろしいですか?", "ご確認", _
              MessageBoxButtons.YesNo, _
              MessageBoxIcon.Question)

            If msgstr = MsgBoxResult.Yes Then

                ' With more than two graph updates the display is kept; otherwise editing is
                ' unlocked and the time and segment labels are cleared.
                If g_ptx > 2 Then
                    Call Stop_unten()
                Else
                    Call Stop_unten()
                    Call CForm_ReadOnly_False()
                    If Not IsNothing(gFormTime) Then
                        If gFormTime.gbShowForm = True Then
                            gFormTime.label_cls()
                            gFormTime.Ini_label_txt()
                        End If
                    End If
                    If Not IsNothing(gFormSegment) Then
                        If gFormSegment.gbShowForm = True Then
                            gFormSegment.label_cls()
                        End If
                    End If

                End If
                RecordFlg = False

                Ope_Rec_Stp()                'オーブン状態の初期化（運転中、停止中、運転開始時刻)
                ControlBox = True
                ' gFormTime and cFormChild1 are used here without a Nothing check.
                gFormTime.ControlBox = True
                cFormChild1.ControlBox = True
            End If
        Else
            MessageBox.Show("機器との通信接続が出来ていません。" + vbCrLf + "メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。", "お願い", MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
            Call Conect_Stp()                             '通信未接続状態バー
            Call Tuusin_setudan()                         '通信メニュー項目編集
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Sends RES and sets bComandFlag to bSTOP_flag; a write exception propagates to the caller,
    ''' and gFormTime must exist for the color reset.
    ''' </summary>
    Private Sub Stop_unten()
        If MsPort.IsOpen = True Then
            bComandFlag = eCmandFlag.bSTOP_flag
            gFormTime.ToolStatusRun.BackColor = System.Drawing.SystemColors.Control

            Dim getcom As String = "RES"
            getcom = Chr(cSTX) + getcom + Chr(cETX) + vbCr + vbLf
            MsPort.Write(getcom)
        Else
            MessageBox.Show("機器との通信接続が出来ていません。" + vbCrLf + "メニューの電気炉(P)をクリックして、サブメニューの中から接続をクリックしてください。", "お願い", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
            Call Conect_Stp()                             '通信未接続状態バー
            Call Tuusin_setudan()                         '通信メニュー項目編集
            Exit Sub
        End If
    End Sub

    Private Sub 保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存ToolStripMenuItem.Click
        ' Saves the received data under a name; the port is not touched.
        Call SaveRecivedata_as_name()
    End Sub

    Private Sub 停止ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 停止ToolStripMenuItem.Click
        ' Stops recording only; the furnace keeps running and the port stays open.
        RecordFlg = False
        Call Ope_Rec_Stp()
    End Sub

End Class
