Public Class ChartTests
    ''' <summary>Types rows "set temperature,time" into the program table.</summary>
    Friend Shared Sub LoadTable(ParamArray rows As String())
        For r = 0 To rows.Length - 1
            MenuStateTests.EnterCell(r, 0, rows(r).Split(","c)(0))
            MenuStateTests.EnterCell(r, 1, rows(r).Split(","c)(1))
        Next
    End Sub

    ''' <summary>True when the bitmap has a pixel of the colour at (x, y) or one pixel above or below.</summary>
    Friend Shared Function Drawn(bmp As Bitmap, x As Integer, y As Integer, col As Color) As Boolean
        For dy = -1 To 1
            If bmp.GetPixel(x, y + dy).ToArgb() = col.ToArgb() Then Return True
        Next
        Return False
    End Function

    ''' <summary>Non-white pixels in column x between y 20 and 180.</summary>
    Friend Shared Function Dots(bmp As Bitmap, x As Integer) As Integer
        Dim n = 0
        For y = 20 To 180
            If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then n += 1
        Next
        Return n
    End Function

    ''' <summary>Event lane levels at the x given: "n" on (at y), "f" off (at y + 14), "nf" both.</summary>
    Friend Shared Function Levels(bmp As Bitmap, y As Integer, ParamArray xs As Integer()) As String
        Return String.Join(" ", xs.Select(Function(x) If(Drawn(bmp, x, y, Color.DarkCyan), "n", "") & If(Drawn(bmp, x, y + 14, Color.DarkCyan), "f", "")))
    End Function

    ''' <summary>Types cells given as "row,column,text" into the program table.</summary>
    Friend Shared Sub EnterCells(ParamArray cells As String())
        For Each cell In cells
            Dim v = cell.Split(","c)
            MenuStateTests.EnterCell(CInt(v(0)), CInt(v(1)), v(2))
        Next
    End Sub

    ''' <summary>Opens trend 1 from the menu offline, the start-temperature dialog answered with its 20.</summary>
    Friend Shared Function OpenTrend1() As FmChart
        UI.OnNextDialog(Sub(f) CType(f, TempSet_Form).OKbtn.PerformClick())
        UI.Host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.PerformClick()
        UI.Pump(500)
        Return UI.Host.gFormTime
    End Function

    ''' <summary>Closes trend 1 and leaves the main window with an empty table, hidden.</summary>
    Friend Shared Sub CloseTrend1(fm As FmChart)
        fm.Close()
        UI.Host.cFormChild1.SettingTable_doFormat()
        UI.Host.SMain_Non()
        UI.Pump(200)
        UI.Host.Hide()
    End Sub

    ''' <summary>Trend 1 offline: start temperature 20, then 100 °C over 1:00 and 500 °C over 2:00 (y = 373 - 0.3 °C);
    ''' VAC set past the first step's end (on 1:40, off 1:10) and in the second step (on 0:05, off 0:30).</summary>
    <Fact>
    Public Sub Trend1DrawsSetTemperatureProfileAndRedrawsOnScaleChange()
        UI.Run(Sub()
                   UI.Start()
                   LoadTable("100,1:00", "500,2:00")
                   MenuStateTests.EnterCell(0, 2, "1:40")
                   MenuStateTests.EnterCell(0, 3, "1:10")
                   MenuStateTests.EnterCell(1, 2, "0:05")
                   MenuStateTests.EnterCell(1, 3, "0:30")
                   Assert.True(UI.Host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   UI.OnNextDialog(Sub(f)
                                       Dim d = CType(f, TempSet_Form)
                                       d.Temptxt.Text = "20"
                                       d.OKbtn.PerformClick()
                                   End Sub)
                   UI.Host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.PerformClick()
                   Dim fm = UI.Host.gFormTime
                   UI.Pump(500)
                   Try
                       ' 3 hours: scale 5, 132 pixels an hour from x 30.
                       Assert.Equal("5", fm.CmbTime.Text)
                       Dim bmp = CType(fm.upPic.Image, Bitmap)
                       Assert.True(Drawn(bmp, 96, 355, Color.DarkCyan))     '(30,367)-(162,343)
                       Assert.True(Drawn(bmp, 294, 283, Color.DarkCyan))    '(162,343)-(426,223)
                       Assert.False(Drawn(bmp, 500, 223, Color.DarkCyan))
                       ' VAC lane (on y 21, off y 35): off to 1:05, on to 1:10, off to 1:40, on to the end.
                       Dim low = CType(fm.LowPic.Image, Bitmap)
                       Assert.True(Drawn(low, 168, 35, Color.DarkCyan) AndAlso Drawn(low, 178, 21, Color.DarkCyan))
                       Assert.True(Drawn(low, 200, 35, Color.DarkCyan) AndAlso Drawn(low, 300, 21, Color.DarkCyan))
                       Assert.False(Drawn(low, 200, 21, Color.DarkCyan) OrElse Drawn(low, 300, 35, Color.DarkCyan))
                       ' Scale 2: 330 pixels an hour; the old curve is gone.
                       fm.CmbTime.SelectedItem = "2"
                       UI.Pump(500)
                       bmp = CType(fm.upPic.Image, Bitmap)
                       Assert.True(Drawn(bmp, 195, 355, Color.DarkCyan))
                       Assert.True(Drawn(bmp, 690, 283, Color.DarkCyan))
                       Assert.False(Drawn(bmp, 96, 355, Color.DarkCyan))
                   Finally
                       CloseTrend1(fm)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Trend 1's scale combo also takes a scale typed into it. A 3-hour program at 50 or 100 ends the axis on one
    ''' whole step, with its grid (not at 0 h); a half-hour program at 200 and above keeps the window (0 h, as at 1).
    ''' The replay window's combo likewise at 50 and 100.
    ''' </summary>
    <Fact>
    Public Sub Trend1AxisEndsOnAWholeStepAtATypedScale()
        UI.Run(Sub()
                   UI.Start()
                   Dim ends As New List(Of String)
                   Try
                       For Each run In {"3:00 50 100", "0:30 200 500 1000 2000 5000"}
                           Dim p = run.Split(" "c)
                           LoadTable("100," & p(0))
                           Dim fm = OpenTrend1()
                           Try
                               For Each s In p.Skip(1)
                                   fm.CmbTime.Text = s
                                   UI.Pump(300)
                                   ' The first grid line, one 66-pixel column from x 30.
                                   ends.Add(s & "=" & fm.totalh & If(Dots(CType(fm.upPic.Image, Bitmap), 96) > 40, "|", ""))
                               Next
                           Finally
                               fm.Close()
                               UI.Pump(200)
                           End Try
                       Next
                       ' The replay window's own Scr_kan, on a recorded 3-hour program.
                       OpenFileTests.Idle()
                       Dim file = WriteRun("c.run", 100, 10)
                       OpenRun(file)
                       UI.Host.TestToolStripMenuItem.PerformClick()
                       UI.Pump(500)
                       For Each s In {"50", "100"}
                           UI.Host.gFrmRecTime.CmbTime.Text = s
                           UI.Pump(300)
                           ends.Add("replay " & s & "=" & UI.Host.gFrmRecTime.totalh)
                       Next
                       Directory.Delete(Path.GetDirectoryName(file), True)
                       Assert.Equal("50=50| 100=100| 200=0 500=0 1000=0 2000=0 5000=0 replay 50=50 replay 100=100", String.Join(" ", ends))
                   Finally
                       UI.Host.gFrmRecTime?.Close()
                       OpenFileTests.Idle()
                       UI.Host.Hide()
                   End Try
               End Sub)
    End Sub

    ''' <summary>Trend 1's event lanes over carried switch points: 100 °C over 1:00, 500 °C over 2:00 and 20 °C over 1:00;
    ''' REL, GAS1, GAS2 and EV1 on from the start (EV2 off), set past the second step's end and in the third; then
    ''' reopened with some of those off times cleared.</summary>
    <Fact>
    Public Sub Trend1EventLanesFollowCarriedSwitchPoints()
        UI.Run(Sub()
                   UI.Start()
                   LoadTable("100,1:00", "500,2:00", "20,1:00")
                   EnterCells("0,4,0:00", "1,4,2:40", "1,5,2:10", "2,4,0:05", "2,5,0:30", "0,6,0:00", "1,6,2:05", "1,7,2:20", "2,6,0:10",
                              "2,7,0:30", "0,8,0:00", "1,8,2:50", "1,9,2:40", "2,8,0:20", "2,9,0:10", "0,10,0:00", "1,11,2:20", "2,10,0:10",
                              "2,11,0:30", "1,12,2:30", "1,13,2:05", "2,12,0:40", "2,13,0:10")
                   Dim fm = OpenTrend1()
                   Try
                       ' Third step from x 426, 2.2 pixels a minute. REL: carried on 0:40, off 0:10: on to 0:10, off to 0:40,
                       ' on. GAS1 (carried on 0:05, off 0:20) and EV1 (carried off 0:20): on to 0:20, off. GAS2 (carried on
                       ' 0:50, off 0:40; off 0:10, on 0:20): on, off, on, off, on. EV2, off (carried on 0:30, off 0:05): on at 0:30.
                       Dim low = CType(fm.LowPic.Image, Bitmap)
                       Assert.Equal("n f n|n n f f|n f n f n|n n f f|f f n n", String.Join("|", Levels(low, 51, 300, 470, 540),
                                    Levels(low, 81, 437, 459, 481, 540), Levels(low, 111, 437, 459, 503, 525, 547),
                                    Levels(low, 141, 437, 459, 481, 540), Levels(low, 171, 459, 481, 503, 547)))
                       ' Reopened with no off times in steps 2 and 3 for REL, GAS1 and EV2: REL and GAS1 stay on (carried on
                       ' 0:40 and 0:05, on 0:10), EV2 comes on at 0:10 (carried on 0:20); nothing is drawn past the end (x 558).
                       fm.Close()
                       EnterCells("1,5,-", "2,4,0:10", "2,5,-", "1,7,-", "2,6,0:10", "2,7,-", "1,12,2:20", "1,13,-", "2,12,0:10", "2,13,-")
                       fm = OpenTrend1()
                       low = CType(fm.LowPic.Image, Bitmap)
                       Assert.Equal("n |n |f n n ", String.Join("|", Levels(low, 51, 500, 600), Levels(low, 81, 500, 600), Levels(low, 171, 437, 459, 540, 600)))
                   Finally
                       CloseTrend1(fm)
                   End Try
               End Sub)
    End Sub

    ''' <summary>The start flags: the first point after a reset is only stored, the two traces keep their own,
    ''' cls_pic keeps the picture, reInitial clears it; and the vertical grid lines follow the scale text.</summary>
    <Fact>
    Public Sub LineGraphStartFlagsAndGrid()
        UI.Run(Sub()
                   Dim pic As New PictureBox With {.Width = 400, .Height = 200}
                   Dim c As New ChartClass
                   c.initialize(pic)
                   c.initial_set(30, 13, 300, 20, 2, 3, "5")
                   Dim bmp = CType(pic.Image, Bitmap)
                   ' "5": Xnotch * 2 - 1 = 3 lines, Col 20 apart; Ynotch rows 30 apart.
                   Assert.True(Dots(bmp, 90) > 40)
                   Assert.True(Dots(bmp, 110) < 10)
                   c.DrawLineGraph(100, 150, Color.Red, 1)
                   c.DrawLineGraph2(100, 50, Color.Red, 1)
                   Assert.False(Drawn(bmp, 100, 150, Color.Red))
                   c.DrawLineGraph(200, 150, Color.Red, 1)
                   Assert.True(Drawn(bmp, 150, 150, Color.Red))
                   c.DrawLineGraph2(200, 50, Color.Red, 1)
                   Assert.True(Drawn(bmp, 150, 50, Color.Red))
                   Assert.False(Drawn(bmp, 150, 100, Color.Red))
                   c.cls_pic(1)
                   c.DrawLineGraph(250, 120, Color.Green, 1)
                   Assert.True(Drawn(bmp, 150, 150, Color.Red))
                   Assert.False(Drawn(bmp, 225, 135, Color.Green))
                   c.initial_set(30, 13, 300, 20, 2, 3, "5")     ' no initialize before: nothing happens
                   Assert.True(Drawn(bmp, 150, 150, Color.Red))
                   c.reInitial(30, 13, 300, 20, 2, 3, "1")
                   Assert.False(Drawn(bmp, 150, 150, Color.Red))
                   Assert.True(Dots(bmp, 110) > 40)      ' "1": Xnotch * 10 - 1 lines
                   c.DrawLineGraph(200, 120, Color.Green, 1)
                   Assert.False(Drawn(bmp, 225, 120, Color.Green))
                   pic.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Writes a .run file as a run leaves it: "rows,17", the pattern name, the table (100 °C over 1:00, 500 °C over
    ''' 2:00, or the times given), the caption line, then one status line every 5 s: SP and PV rising, vacuum falling
    ''' by 1 Pa per 15 s (all three starting over every 1800 rows), the VAC event on for the first half hour.
    ''' </summary>
    Private Shared Function WriteRun(name As String, pv0 As Integer, rows As Integer, Optional time0 As String = "1:00", Optional time1 As String = "2:00") As String
        Dim file = Path.Combine(Path.GetTempPath(), "zentedex-chart-" & Guid.NewGuid().ToString("N"), name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Dim lines As New List(Of String) From {"100,17", "TESTPAT"}
        For r = 0 To 99
            lines.Add(If(r = 0, "100," & time0, If(r = 1, "500," & time1, "-,-")) & ",-,-,-,-,-,-,-,-,-,-,-,-,A,0,0")
        Next
        lines.Add("設定温度,プロセス温度,SegTime,TotalTime,SS,PaTn,SEG,PID,MODE,EVout,VacOut")
        For r = 0 To rows - 1
            Dim t = r * 5, v = r Mod 1800
            lines.Add(String.Join(",", "STX", 20 + v \ 9, pv0 + v \ 12, "0:00", (t \ 3600) & ":" & ((t \ 60) Mod 60).ToString("00"),
                                  "0", "01", If(t < 3600, "00", "01"), "10", "1", If(t < 1800, 1, 0), 1000 - v \ 3))
        Next
        IO.File.WriteAllLines(file, lines, System.Text.Encoding.Default)
        Return file
    End Function

    ''' <summary>Opens a run record through File > 開く > 運転記録ファイル.</summary>
    Private Shared Sub OpenRun(file As String)
        UI.OnNextDialog(OpenFileTests.FileDialog(file))
        UI.Host.運転記録ファイルToolStripMenuItem.PerformClick()
        UI.Pump(300)
    End Sub

    ''' <summary>
    ''' 再生ﾄﾚﾝﾄﾞ1 after opening a recorded run: the programmed profile, the recorded PV and vacuum curves, the event
    ''' lane and the labels from that file; a scale change redraws; closed, the menu comes back and reopens the window
    ''' with the values of the file opened then (lower maxima: nothing is kept from the first file).
    ''' </summary>
    <Fact>
    Public Sub ReplayShowsTheRecordedRun()
        Dim a = WriteRun("a.run", 100, 1800), b = WriteRun("b.run", 50, 100)
        UI.Run(Sub()
                   UI.Start()
                   OpenFileTests.Idle()
                   OpenRun(a)
                   UI.Host.TestToolStripMenuItem.PerformClick()
                   UI.Pump(500)
                   Dim fm = UI.Host.gFrmRecTime
                   Try
                       Assert.False(UI.Host.TestToolStripMenuItem.Enabled)
                       Assert.Equal("03時間00分|2時間29分|01|01|219℃|249℃|401Pa|ファイル名：a.run",
                                    String.Join("|", fm.Lab合計時間.Text, fm.Lab経過時間.Text, fm.LabPatNo.Text, fm.LabSegNo.Text,
                                                fm.Lab設定温度.Text, fm.Lab現温度.Text, fm.LabVac.Text, fm.LabFileName.Text))
                       ' Scale 5, 132 pixels an hour: at 0.5 h (row 360) PV 130 °C, vacuum 880 Pa.
                       Dim bmp = CType(fm.upPic.Image, Bitmap)
                       Assert.True(Drawn(bmp, 96, 355, Color.DarkCyan))
                       Assert.True(Drawn(bmp, 96, 334, Color.Red))
                       Assert.True(Drawn(bmp, 96, 267, Color.BlueViolet))
                       ' VAC lane: on (y 21) in the first half hour, off (y 35) after it, 30 pixels later.
                       Dim low = CType(fm.LowPic.Image, Bitmap)
                       Assert.True(Drawn(low, 90, 21, Color.Red))
                       Assert.True(Drawn(low, 150, 35, Color.Red))
                       fm.CmbTime.SelectedItem = "2"
                       UI.Pump(500)
                       bmp = CType(fm.upPic.Image, Bitmap)
                       Assert.True(Drawn(bmp, 195, 334, Color.Red))
                       Assert.False(Drawn(bmp, 96, 334, Color.Red))
                       fm.Close()
                       UI.Pump(200)
                       Assert.Null(UI.Host.gFrmRecTime)
                       Assert.True(UI.Host.TestToolStripMenuItem.Enabled)

                       OpenFileTests.Idle()
                       OpenRun(b)
                       UI.Host.TestToolStripMenuItem.PerformClick()
                       UI.Pump(500)
                       fm = UI.Host.gFrmRecTime
                       Assert.Equal("31℃|58℃|967Pa|ファイル名：b.run", String.Join("|", fm.Lab設定温度.Text, fm.Lab現温度.Text, fm.LabVac.Text, fm.LabFileName.Text))
                   Finally
                       fm.Close()
                       OpenFileTests.Idle()
                       UI.Host.Hide()
                   End Try
               End Sub)
        Directory.Delete(Path.GetDirectoryName(a), True)
        Directory.Delete(Path.GetDirectoryName(b), True)
    End Sub

    ''' <summary>
    ''' A recorded run longer than 59991 rows (84 hours of a 90-hour program): at scale 5 (132 pixels an hour) the
    ''' recorded VAC lane goes on to the last row, off (y 35) after the first half hour.
    ''' </summary>
    <Fact>
    Public Sub ReplayDrawsTheVacLaneOfALongRunToItsEnd()
        Dim a = WriteRun("long.run", 100, 60500, "50:00", "40:00")
        UI.Run(Sub()
                   UI.Start()
                   OpenFileTests.Idle()
                   OpenRun(a)
                   UI.Host.TestToolStripMenuItem.PerformClick()
                   UI.Pump(500)
                   Dim fm = UI.Host.gFrmRecTime
                   Try
                       fm.CmbTime.SelectedItem = "5"
                       UI.Pump(500)
                       Dim low = CType(fm.LowPic.Image, Bitmap)
                       ' Row 59991 is at x 11028, row 60499 at x 11121.
                       Assert.True(Drawn(low, 10000, 35, Color.Red))
                       Assert.True(Drawn(low, 11100, 35, Color.Red))
                   Finally
                       fm.Close()
                       OpenFileTests.Idle()
                       UI.Host.Hide()
                   End Try
               End Sub)
        Directory.Delete(Path.GetDirectoryName(a), True)
    End Sub
End Class
