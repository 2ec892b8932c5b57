Imports System.Diagnostics
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>The stand-in controller (stubs/controller, built by test.sh) linked at a free /dev/ttyUSBn, for one class.</summary>
Public Class StandInController
    Implements IDisposable
    Public ReadOnly Port As String
    Private ReadOnly proc As Process
    Private ReadOnly log As New Text.StringBuilder()

    Public Sub New()
        Dim n = 0
        Do While File.Exists("/dev/ttyUSB" & n)
            n += 1
        Loop
        Port = "/dev/ttyUSB" & n
        Dim root = Path.Combine(Path.GetDirectoryName(GetType(StandInController).Assembly.Location), "..", "..", "..", "..")
        Dim exe = Path.GetFullPath(Path.Combine(root, "stubs", "controller", "bin", "Debug", "net48", "Controller.exe"))
        proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --port " & Port & " --scale 60") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler proc.OutputDataReceived, Sub(s, e)
                                                SyncLock log
                                                    log.AppendLine(e.Data)
                                                End SyncLock
                                            End Sub
        proc.BeginOutputReadLine()
        Dim until = DateTime.Now.AddSeconds(20)
        Do Until File.Exists(Port) OrElse DateTime.Now > until
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>What the stand-in was sent and answered.</summary>
    Public ReadOnly Property Traffic As String
        Get
            SyncLock log
                Return log.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        proc.Kill()
        proc.WaitForExit(5000)
        File.Delete(Port)
    End Sub
End Class

''' <summary>Data write and data read through the main window's menus against the stand-in controller.</summary>
Public Class ControllerTests
    Implements IClassFixture(Of StandInController)
    Private ReadOnly controller As StandInController

    Public Sub New(controller As StandInController)
        Me.controller = controller
    End Sub

    ''' <summary>Pumps until the condition holds or the time is up (call inside UI.Run); tells whether it holds.</summary>
    Private Shared Function PumpUntil(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > until
            UI.Pump(50)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Connects the started main window to the stand-in through 接続 (ComOpenProc): with no port saved, the
    ''' port is chosen in FrmComNo, which lists the port names and hands the choice over by SetPortNo.
    ''' Then clears the table.
    ''' </summary>
    Private Sub Connect(host As MDI_hostForm)
        If host.MsPort.IsOpen Then host.通信OFFToolStripMenuItem.PerformClick()
        File.Delete(Path.Combine(AppPath, "PortNameInit.txt"))
        Dim listed As String() = Nothing
        UI.OnNextDialog(Sub(f)
                            ' 接続 first checks the port it had (MAQ): its answer comes before the choice, as while a user chooses.
                            PumpUntil(Function() Not host.OnCheckTimer.Enabled, 5)
                            Dim chooser = DirectCast(f, FrmComNo)
                            listed = chooser.CmbPort.Items.Cast(Of String)().ToArray()
                            chooser.CmbPort.SelectedItem = controller.Port
                            chooser.Button1.PerformClick()
                        End Sub)
        host.通信ToolStripMenuItem.PerformClick()
        Assert.Contains(controller.Port, listed)
        Assert.True(PumpUntil(Function() host.ToolcomStatus.Text = "通信中" AndAlso Not host.OnCheckTimer.Enabled, 10), controller.Traffic)
        Assert.Equal(controller.Port, host.MsPort.PortName)
        host.全てクリアToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Answers PinForm with a pattern number, then (reading) the question whether the old table may go.</summary>
    Private Shared Sub AnswerPinForm(pattern As String, Optional confirmed As Action = Nothing)
        UI.OnNextDialog(Sub(f)
                            Dim pin = DirectCast(f, PinForm)
                            pin.CmbPROG_No.Text = pattern
                            If confirmed IsNot Nothing Then UI.OnNextDialog(Sub(q)
                                                                                confirmed()
                                                                                q.DialogResult = DialogResult.Yes
                                                                            End Sub)
                            pin.Button1.PerformClick()
                        End Sub)
    End Sub

    <DllImport("libc")> Private Shared Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Frames from a line of the test's own (a pseudo-terminal): a status line with too few fields brings the data
    ''' error up on the main window's thread; a frame that breaks off brings the no-reply message after about 11 s.
    ''' </summary>
    <Fact>
    Public Sub ReceiveErrorsShowOnTheWindowsThread()
        Dim master = posix_openpt(&H102)
        Assert.True(master >= 0 AndAlso grantpt(master) = 0 AndAlso unlockpt(master) = 0)
        Dim send = Sub(frame As String)
                       Dim bytes = Text.Encoding.ASCII.GetBytes(frame)
                       write(master, bytes, New IntPtr(bytes.Length))
                   End Sub
        UI.Run(Sub()
                   Dim host = UI.Start()
                   If host.MsPort.IsOpen Then Disconnect(host)
                   host.MsPort.PortName = Marshal.PtrToStringAnsi(ptsname(master))
                   host.MsPort.Open()
                   bComandFlag = eCmandFlag.bNone_flag
                   Dim seen As New List(Of String)()
                   Dim answer As Action(Of Form) = Sub(f)
                                                       seen.Add(f.Text & If(f.InvokeRequired, " (another thread)", ""))
                                                       f.DialogResult = DialogResult.OK
                                                   End Sub
                   UI.OnNextDialog(answer)
                   send(Chr(2) & "10,20,0:01" & Chr(3) & vbCrLf)
                   Assert.True(PumpUntil(Function() seen.Count = 1, 5), String.Join("|", seen))
                   UI.OnNextDialog(answer)
                   send(Chr(2) & "10,20")
                   Assert.True(PumpUntil(Function() seen.Count = 2, 20), String.Join("|", seen))
                   Assert.Equal({"データエラー：リトライしてください", "エラー"}, seen)
                   host.MsPort.Close()
               End Sub)
        close(master)
    End Sub

    Private Shared Sub Disconnect(host As MDI_hostForm)
        host.通信OFFToolStripMenuItem.PerformClick()
        host.graph_False()
    End Sub

    ''' <summary>A table of three segments written to pattern 05 reads back the same into a new table.</summary>
    <Fact>
    Public Sub WrittenPatternReadsBackIntoANewTable()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Connect(host)
                   host.cFormChild1.txtPattern.Text = "TEST3"
                   For Each cell In {"0,0,100", "0,1,0:10", "0,2,0:00", "0,3,0:05", "1,0,200", "1,1,1:30", "1,14,3", "1,15,5",
                                     "2,0,150", "2,1,0:05", "2,12,0:01", "2,13,0:03", "2,16,2"}
                       Dim v = cell.Split(","c)
                       MenuStateTests.EnterCell(CInt(v(0)), CInt(v(1)), v(2))
                   Next
                   Dim written = Enumerable.Range(0, 4 * 17).Select(Function(i) mainData(i \ 17, i Mod 17)).ToArray()
                   Dim oldTable = host.cFormChild1

                   AnswerPinForm("05")
                   host.データ書込みToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() controller.Traffic.Contains("<- WDP,05,99") AndAlso bComandFlag = eCmandFlag.bNone_flag AndAlso
                                                     host.cFormChild1.Enabled, 60), controller.Traffic)
                   Assert.Contains("<- WDP,05,TEST3", controller.Traffic)
                   Assert.Contains("<- WDP,05,02,0150,0005,9999,9999,9999,9999,9999,9999,9999,9999,9999,9999,0001,0003,10,00,02", controller.Traffic)

                   Dim asked = 0
                   AnswerPinForm("05", Sub() asked += 1)
                   host.データ読込ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() host.cFormChild1 IsNot oldTable AndAlso host.cFormChild1.Text = "パターン 05" AndAlso
                                                     host.cFormChild1.Enabled, 30), controller.Traffic)
                   Assert.DoesNotContain("<- RDP,05,04", controller.Traffic)
                   Assert.Equal(1, asked)
                   Dim table = host.cFormChild1
                   Assert.Equal("TEST3", table.txtPattern.Text)
                   Assert.Equal(written, Enumerable.Range(0, 4 * 17).Select(Function(i) CStr(table.SettingTBL(i Mod 17, i \ 17).Value)).ToArray())
                   Assert.True(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Disconnect(host)
               End Sub)
    End Sub

    ''' <summary>
    ''' An empty table is not written; a pattern never written reads as SP 0 in its first row, which ends the read at
    ''' once with an empty table and the trend menus off.
    ''' </summary>
    <Fact>
    Public Sub EmptyTableIsNotWrittenAndEmptyPatternEndsTheRead()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Connect(host)
                   Dim sent = controller.Traffic.Length
                   host.データ書込みToolStripMenuItem.PerformClick()
                   UI.Pump(500)
                   Assert.Equal("データを読込んでください。", host.ToolStripStatusLabelMsg.Text)
                   Assert.Equal(sent, controller.Traffic.Length)

                   AnswerPinForm("49")
                   host.データ読込ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() host.cFormChild1.Text = "パターン 49" AndAlso host.cFormChild1.Enabled, 20), controller.Traffic)
                   UI.Pump(500)
                   Assert.Contains("<- RDP,49,00", controller.Traffic)
                   Assert.DoesNotContain("<- RDP,49,01", controller.Traffic)
                   Assert.Equal("-", mainData(0, 0))
                   Assert.Equal("-", CStr(host.cFormChild1.SettingTBL(0, 0).Value))
                   Assert.False(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Disconnect(host)
               End Sub)
    End Sub

    ''' <summary>
    ''' A run started from the trend window puts its 運転中操作 menu on the main menu bar at once; stopping the run takes it off.
    ''' Two clicks on the event chart redraw the recorded VAC line (off, on 0:10-0:20, off) as it was: no line back to the start.
    ''' </summary>
    <Fact>
    Public Sub RunShowsItsMenuOnTheMainMenuBar()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Connect(host)
                   ChartTests.LoadTable("100,1:30", "200,2:00")
                   MenuStateTests.EnterCell(0, 2, "0:10")
                   MenuStateTests.EnterCell(0, 3, "0:20")
                   AnswerPinForm("05")
                   host.データ書込みToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() controller.Traffic.Contains("<- WDP,05,99") AndAlso bComandFlag = eCmandFlag.bNone_flag AndAlso
                                                     host.cFormChild1.Enabled, 60), controller.Traffic)
                   AnswerPinForm("05", Sub() Return)
                   host.データ読込ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() host.cFormChild1.Text = "パターン 05" AndAlso host.cFormChild1.Enabled, 30), controller.Traffic)
                   host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() host.gFormTime IsNot Nothing AndAlso host.gFormTime.Visible, 20), controller.Traffic)
                   Dim item = host.gFormTime.運転中操作ToolSMenuItem
                   Dim run = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".run")
                   UI.OnNextDialog(Sub(f)
                                       UI.OnNextDialog(OpenFileTests.FileDialog(run))
                                       f.DialogResult = DialogResult.OK
                                   End Sub)
                   host.運転開始ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() host.gFormTime.ToolStatusRun.Text = "運転中", 20), controller.Traffic)
                   Assert.Same(host.MenuStrip, item.GetCurrentParent())
                   Assert.True(item.Visible)
                   Assert.Equal(ToolStripItemPlacement.Main, item.Placement)
                   Assert.True(PumpUntil(Function() g_ptx >= 5, 40), controller.Traffic)
                   Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   Dim low = host.gFormTime.LowPic
                   click.Invoke(low, {EventArgs.Empty})
                   click.Invoke(low, {EventArgs.Empty})
                   UI.Pump(300)
                   Assert.True(ChartTests.Drawn(CType(low.Image, Bitmap), 58, 21, Color.Red))
                   Assert.False(ChartTests.Drawn(CType(low.Image, Bitmap), 58, 35, Color.Red))

                   UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.Yes)
                   host.運転停止ToolStripMenuItem.PerformClick()
                   Assert.True(PumpUntil(Function() Not item.Available AndAlso bComandFlag = eCmandFlag.bNone_flag, 20), controller.Traffic)
                   Assert.NotEqual(ToolStripItemPlacement.Main, item.Placement)
                   Disconnect(host)
                   File.Delete(run)
               End Sub)
    End Sub
End Class
