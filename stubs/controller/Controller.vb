' Stand-in for the ZENTEDEX-75Plus furnace controller at the other end of the program's serial line, a device that
' can't be had here. Written from the program's callers (MDI_hostForm.Replies/.Controller/.ReceiveAndTimers.vb,
' FmChart.ChartDisplay.vb): it owns a pseudo-terminal, links the terminal's other end at a device path where the
' program's SerialPort opens it (with stubs/ptyshim.c preloaded), keeps 50 patterns of 100 segments, runs one and
' answers every command from what it is sent and from the pattern it runs.
'   mono Controller.exe [--port /dev/ttyUSB0] [--scale 1]
' --scale N lets N seconds of program time pass in each real second (status lines stay 5 real seconds apart).
' SIGTERM or SIGINT removes the link and ends it.
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Mono.Unix
Imports Mono.Unix.Native

Module Controller
    <StructLayout(LayoutKind.Sequential)> Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure
    Private Const POLLIN As Short = 1, POLLHUP As Short = 16
    <DllImport("libc")> Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function close(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function tcsetattr(fd As Integer, act As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Function read(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function poll(ByRef fds As PollFd, nfds As UInteger, timeout As Integer) As Integer
    End Function

    Private master As Integer
    Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()
    Private lastSend As Double = -1
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(args As String())
        Dim port = "/dev/ttyUSB0", scale = 1.0
        For i = 0 To args.Length - 2 Step 2
            If args(i) = "--port" Then port = args(i + 1)
            If args(i) = "--scale" Then scale = Double.Parse(args(i + 1), Globalization.CultureInfo.InvariantCulture)
        Next
        ' O_RDWR | O_NOCTTY
        master = posix_openpt(&H102)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New Exception("no pseudo-terminal")
        Dim slave = Marshal.PtrToStringAnsi(ptsname(master))
        ' Raw until the program sets the line up itself: no echo, no line editing.
        Dim fd = open(slave, &H102), termios(63) As Byte
        tcgetattr(fd, termios)
        cfmakeraw(termios)
        tcsetattr(fd, 0, termios)
        close(fd)
        Dim link As New UnixSymbolicLinkInfo(port)
        If link.Exists Then
            If Not link.IsSymbolicLink Then Throw New Exception(port & " exists and is no link")
            link.Delete()
        End If
        link.CreateSymbolicLinkTo(slave)
        Dim quit = False
        Dim signals = {New UnixSignal(Signum.SIGTERM), New UnixSignal(Signum.SIGINT)}
        Dim watcher As New Thread(Sub()
                                      UnixSignal.WaitAny(signals)
                                      quit = True
                                  End Sub) With {.IsBackground = True}
        watcher.Start()
        Console.WriteLine("controller: {0} -> {1}, time scale {2}", port, slave, scale)

        Dim oven As New Furnace(), rx = "", buf(4095) As Byte
        Dim last = 0.0, lastStatus = 0.0
        Do Until quit
            Dim pfd As New PollFd With {.fd = master, .events = POLLIN}
            poll(pfd, 1, 20)
            Dim n = If((pfd.revents And POLLIN) <> 0, read(master, buf, New IntPtr(buf.Length)).ToInt32(), 0)
            If n > 0 Then
                rx &= Latin1.GetString(buf, 0, n)
                Do
                    Dim stx = rx.IndexOf(Chr(2)), etx = rx.IndexOf(Chr(3), Math.Max(stx, 0))
                    If stx < 0 Then rx = ""
                    If stx < 0 OrElse etx < 0 Then Exit Do
                    Dim cmd = rx.Substring(stx + 1, etx - stx - 1)
                    rx = rx.Substring(etx + 1).TrimStart(ChrW(13), ChrW(10))
                    Console.WriteLine("<- " & cmd)
                    Dim wasStreaming = oven.Streaming
                    Dim reply As String
                    Try
                        reply = oven.Answer(cmd)
                    Catch ex As Exception
                        reply = Chr(&H15) & "1" & vbCrLf ' a frame it can't read is refused (NAK 1)
                    End Try
                    Send(reply)
                    If oven.Streaming And Not wasStreaming Then lastStatus = clock.Elapsed.TotalSeconds
                Loop
            ElseIf (pfd.revents And POLLHUP) <> 0 Then
                ' Nobody has the port open.
                Thread.Sleep(20)
            End If
            Dim t = clock.Elapsed.TotalSeconds
            oven.Advance((t - last) * scale)
            last = t
            If oven.Streaming AndAlso t - lastStatus >= 5 Then
                Send(Furnace.Data(oven.Status()))
                lastStatus = t
            End If
        Loop
        If link.Exists AndAlso link.ContentsPath = slave Then link.Delete()
    End Sub

    ''' <summary>Writes one frame in one call, at least 100 ms after the one before; dropped while the port is closed.</summary>
    Private Sub Send(frame As String)
        Dim wait = lastSend + 0.1 - clock.Elapsed.TotalSeconds
        If wait > 0 Then Thread.Sleep(CInt(wait * 1000))
        Dim pfd As New PollFd With {.fd = master}
        poll(pfd, 1, 0)
        If (pfd.revents And POLLHUP) <> 0 Then Return
        Dim bytes = Latin1.GetBytes(frame)
        write(master, bytes, New IntPtr(bytes.Length))
        lastSend = clock.Elapsed.TotalSeconds
        Console.WriteLine("-> " & frame.Replace(Chr(2), "<STX>").Replace(Chr(3), "<ETX>").Replace(Chr(6), "<ACK>").Replace(Chr(&H15), "<NAK>").TrimEnd())
    End Sub
End Module

''' <summary>The furnace and its program memory: 50 patterns of 100 segments of the 17 values the program writes.</summary>
Public Class Furnace
    Private Const Room = 25.0, Lag = 120.0, Cooling = 3600.0, PumpDown = 180.0, Blank = "9999"
    Private ReadOnly names(49) As String
    Private ReadOnly segs(49, 99)() As String
    Public PV As Double = Room
    Public Running, Streaming As Boolean
    Private autoTune, ssWait As Boolean
    Private pat, seg As Integer
    Private segT, totalT, startSP As Double
    Private vacuum As Double = 9999

    Public Sub New()
        For p = 0 To 49
            names(p) = ""
            For s = 0 To 99
                segs(p, s) = {"0000", "0000", Blank, Blank, Blank, Blank, Blank, Blank, Blank, Blank, Blank, Blank, Blank, Blank, "10", "00", "00"}
            Next
        Next
    End Sub

    Public Shared Function Data(text As String) As String
        Return Chr(2) & text & Chr(3) & vbCrLf
    End Function
    Private Shared Function Ack() As String
        Return Chr(6) & vbCrLf
    End Function
    Private Shared Function Nak(n As Integer) As String
        Return Chr(&H15) & n & vbCrLf
    End Function

    ''' <summary>The reply to one command (the text between STX and ETX).</summary>
    Public Function Answer(cmd As String) As String
        Dim f = cmd.Split(","c), p As Integer
        If f.Length > 1 AndAlso (Not Integer.TryParse(f(1), p) OrElse p < 0 OrElse p > 49) Then Return Nak(1)
        Select Case f(0)
            Case "MAQ"
                Return Ack()
            Case "TMP"
                Return Data(CInt(Math.Round(PV)).ToString())
            Case "RDP"
                If f.Length = 2 Then Return Data(names(p))
                ' A segment with no set value marks the pattern's end: it reads as SP 0, where the program's read stops.
                Dim r = CInt(f(2)), values = CType(segs(p, r).Clone(), String())
                If values(0) = Blank Then values(0) = "0000"
                Return Data(r.ToString("00") & "," & String.Join(",", values))
            Case "WDP"
                If Running Then Return Nak(7)
                If f.Length = 3 Then
                    names(p) = f(2)
                ElseIf f.Length = 20 Then
                    segs(p, CInt(f(2))) = f.Skip(3).ToArray()
                Else
                    Return Nak(1)
                End If
                Return Ack()
            Case "RUN"
                If Running Then Return Nak(3)
                pat = p
                seg = 0
                segT = 0
                totalT = 0
                startSP = PV
                autoTune = False
                Running = Not Ends(0)
                Return Ack()
            Case "STS"
                Streaming = True
                Return Ack()
            Case "END"
                Streaming = False
                Return Ack()
            Case "RES", "ATS", "ATQ", "PAS"
                If Not Running Then Return Nak(4)
                If f(0) = "RES" Then
                    Running = False
                    Streaming = False
                End If
                If f(0) = "PAS" Then NextSegment(0)
                autoTune = (f(0) = "ATS") Or (autoTune And f(0) <> "ATQ")
                Return Ack()
        End Select
        Return Nak(1)
    End Function

    Private Function Cell(s As Integer, col As Integer) As String
        Return segs(pat, s)(col)
    End Function
    ''' <summary>HHMM (or H:MM) in seconds.</summary>
    Private Shared Function Seconds(hhmm As String) As Double
        Dim t = hhmm.Replace(":", "").PadLeft(4, "0"c)
        Return (CInt(t.Substring(0, t.Length - 2)) * 60 + CInt(t.Substring(t.Length - 2))) * 60
    End Function
    ''' <summary>A pattern ends before a segment with no set value (blank or 0) and after segment 99.</summary>
    Private Function Ends(s As Integer) As Boolean
        Return s > 99 OrElse Cell(s, 0) = Blank OrElse CInt(Cell(s, 0)) = 0
    End Function
    Private Function Duration() As Double
        Return If(Cell(seg, 1) = Blank, 0, Seconds(Cell(seg, 1)))
    End Function
    Private Function SP() As Double
        Dim target = CInt(Cell(seg, 0)), d = Duration()
        Return If(d = 0, target, startSP + (target - startSP) * Math.Min(1, segT / d))
    End Function
    Private Function EventOn(k As Integer) As Boolean
        Dim onT = Cell(seg, 2 + 2 * k), offT = Cell(seg, 3 + 2 * k)
        Return Running AndAlso onT <> Blank AndAlso segT >= Seconds(onT) AndAlso (offT = Blank OrElse segT < Seconds(offT))
    End Function

    Private Sub NextSegment(carry As Double)
        startSP = CInt(Cell(seg, 0))
        ssWait = False
        If Ends(seg + 1) Then
            Running = False
            autoTune = False
        Else
            seg += 1
            segT = carry
        End If
    End Sub

    ''' <summary>Lets dt seconds of program time pass: SP along the ramp, segment changes, PV following SP (or cooling in standby), vacuum.</summary>
    Public Sub Advance(dt As Double)
        If Running Then
            segT += dt
            totalT += dt
            ' At a segment's end with S.S set, the time holds until PV is within S.S of the set value.
            Do While Running AndAlso segT >= Duration()
                Dim ss = CInt(Cell(seg, 15))
                ssWait = ss > 0 AndAlso Math.Abs(PV - CInt(Cell(seg, 0))) > ss
                If ssWait Then
                    segT = Duration()
                    Exit Do
                End If
                NextSegment(segT - Duration())
            Loop
        End If
        PV += (If(Running, SP(), Room) - PV) * (1 - Math.Exp(-dt / If(Running, Lag, Cooling)))
        If EventOn(0) Then vacuum = Math.Max(1, vacuum * Math.Exp(-dt / PumpDown))
        If EventOn(1) Then vacuum = 9999
    End Sub

    Private Shared Function HhMm(t As Double) As String
        Dim m = CInt(Math.Floor(t / 60))
        Return (m \ 60).ToString("00") & ":" & (m Mod 60).ToString("00")
    End Function

    ''' <summary>SP, PV, segment time, run time, S.S, pattern, segment, PID, MODE, events, vacuum.</summary>
    Public Function Status() As String
        Dim mode = If(Running, 1 Or If(autoTune, 2, 0) Or If(ssWait, 4, 0), 0), events = 0
        For k = 0 To 5
            If EventOn(k) Then events = events Or (1 << k)
        Next
        Return String.Join(",", CInt(Math.Round(If(Running, SP(), CInt(Cell(seg, 0))))), CInt(Math.Round(PV)), HhMm(segT), HhMm(totalT),
                           Cell(seg, 15), pat.ToString("00"), seg.ToString("00"), Cell(seg, 14), mode, events, CInt(vacuum))
    End Function
End Class
