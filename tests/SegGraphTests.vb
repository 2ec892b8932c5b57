Imports winAppZENTEDEX.DefinitionMod
Imports winAppZENTEDEX.Module1

''' <summary>
''' Tests of the ﾄﾚﾝﾄﾞ2 segment window. Each test drives the window through its buttons and radio
''' buttons, then reads its page labels and the pixels of its picture.
''' </summary>
Public Class SegGraphTests
    ''' <summary>Fills segments 00-24 through the table (segment zero lasting 0:00), then opens ﾄﾚﾝﾄﾞ2 from the menu, answering the start-temperature dialog.</summary>
    Private Shared Function OpenWith25Segments(Optional zero As Integer = -1) As FmSegGraph
        ' UI.Start resets every module's state and shows a new main window, so the rows typed
        ' below are the only data.
        Dim host = UI.Start()
        For i = 0 To 24
            ' Row i gets 100 + 30·i degrees, so row 00 is 100 and row 24 is 820. Its time cycles
            ' 1:15, 2:15, 3:15. The row equal to zero gets 0:00, and the default -1 matches no
            ' row.
            MenuStateTests.EnterCell(i, 0, (100 + i * 30).ToString())
            MenuStateTests.EnterCell(i, 1, If(i = zero, "0:00", (i Mod 3 + 1) & ":15"))
        Next
        ' The handler is registered before the click because the start-temperature dialog is
        ' modal, and the poll timer must already run to answer it.
        UI.OnNextDialog(Sub(f)
                            Dim t = CType(f, TempSet_Form)
                            t.Temptxt.Text = "30"
                            t.OKbtn.PerformClick()
                        End Sub)
        host.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.PerformClick()
        UI.Pump(800)
        Return host.gFormSegment
    End Function

    Private Shared Sub CloseAndClear(f As FmSegGraph)
        f.Close()
        ' After the segment window closes, the table's format routine runs on the main window, and
        ' the pump lets its work settle before the test ends.
        UI.Host.cFormChild1.SettingTable_doFormat()
        UI.Pump(300)
    End Sub

    ''' <summary>Leftmost and rightmost x of the set-temperature line (DarkCyan) in the graph, or -1 when none is drawn.</summary>
    Private Shared Function LineSpan(f As FmSegGraph) As Integer()
        Dim bmp = CType(f.upPict.Image, Bitmap)
        ' top starts at the bitmap's height so that the first DarkCyan pixel lowers it; with none
        ' found, the result is {-1, -1, height}.
        Dim lo = -1, hi = -1, top = bmp.Height
        ' Columns are scanned left to right, so lo is set at the first column holding the line and
        ' hi follows it to the last.
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                ' ARGB values are compared because GetPixel returns an unnamed color, which Color
                ' equality would not match against the named DarkCyan.
                If bmp.GetPixel(x, y).ToArgb() = Color.DarkCyan.ToArgb() Then
                    If lo < 0 Then lo = x
                    hi = x
                    top = Math.Min(top, y)
                End If
            Next
        Next
        Return {lo, hi, top}
    End Function

    Private Shared Function Seg(f As FmSegGraph, i As Integer) As String
        ' The search includes nested containers; LabSeg0 holds the first segment number on the
        ' current page, so Seg(f, 0) identifies the page.
        Return f.Controls.Find("LabSeg" & i, True)(0).Text
    End Function

    ''' <summary>Offline the menu asks the start temperature and opens the window; 5/10/20 per page page through 00-99 and back.</summary>
    <Fact>
    Public Sub MenuOpensSegmentTrendAndPagesThroughAllSegments()
        UI.Run(Sub()
                   Dim f = OpenWith25Segments()
                   Try
                       Assert.True(f.Visible)
                       Assert.Equal(30, Tempset)
                       Assert.Equal(25, gValidRows)
                       Assert.False(UI.Host.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled)
                       Assert.Equal("00", Seg(f, 0))
                       ' LabTIM1 shows row 01's time: 1 Mod 3 + 1 gives 2:15.
                       Assert.Equal("2:15", f.Controls.Find("LabTIM1", True)(0).Text)
                       ' 20 a page: segments 00-19 fill the graph's width; 20-24 take its first quarter; 80-99 have no line.
                       Dim span = LineSpan(f)
                       Assert.InRange(span(0), 0, 2)
                       Assert.True(span(1) > f.upPict.Image.Width * 9 \ 10)
                       For Each unit In {20, 10, 5}
                           CType(f.Controls.Find("seg_" & unit, True)(0), RadioButton).Checked = True
                           UI.Pump(700)
                           Dim starts As New List(Of String) From {Seg(f, 0)}
                           Do While f.BtnNextSegment.Enabled
                               f.BtnNextSegment.PerformClick()
                               starts.Add(Seg(f, 0))
                               ' Page 20 holds rows 20-24, which is 5 of its 20 slots, so the line
                               ' must end at a quarter of the width, within 3 pixels.
                               If unit = 20 AndAlso Seg(f, 0) = "20" Then
                                   span = LineSpan(f)
                                   Assert.InRange(span(1), f.upPict.Image.Width \ 4 - 3, f.upPict.Image.Width \ 4 + 3)
                               End If
                           Loop
                           ' The expected starts for a unit u are 00, u, 2u and so on up to 100 −
                           ' u; for 20 that is 00 20 40 60 80, five pages.
                           Assert.Equal(Enumerable.Range(0, 100 \ unit).Select(Function(p) (p * unit).ToString("00")), starts)
                           Assert.Equal("99", Seg(f, unit - 1))
                           ' For every unit the last page lies past row 24, so no DarkCyan pixel
                           ' is found and lo stays -1.
                           Assert.Equal(-1, LineSpan(f)(0))
                           Assert.True(f.BtnBackSegment.Enabled)
                           Do While f.BtnBackSegment.Enabled
                               f.BtnBackSegment.PerformClick()
                               ' Each Back must show the start recorded one page earlier, and the
                               ' loop ends with only 00 left.
                               starts.RemoveAt(starts.Count - 1)
                               Assert.Equal(starts.Last(), Seg(f, 0))
                           Loop
                           Assert.Single(starts)
                           Assert.True(f.BtnNextSegment.Enabled)
                       Next
                   Finally
                       CloseAndClear(f)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Back from a page off the unit's grid stops at 00; a new temperature scale redraws the line through the main window's timer.</summary>
    <Fact>
    Public Sub BackClampsAtZeroAndScaleChangeRedraws()
        UI.Run(Sub()
                   Dim f = OpenWith25Segments()
                   Try
                       f.seg_5.Checked = True
                       UI.Pump(700)
                       ' At 5 a page, three Nexts move the start 00, 05, 10, 15; switching to 20
                       ' then keeps 15, a start off the 20 grid.
                       For n = 1 To 3
                           f.BtnNextSegment.PerformClick()
                       Next
                       f.seg_20.Checked = True
                       UI.Pump(700)
                       Assert.Equal("15", Seg(f, 0))
                       ' 15 − 20 would be −5, so Back stops at 00 and shows the full page 00-19.
                       f.BtnBackSegment.PerformClick()
                       Assert.Equal("00", Seg(f, 0))
                       Assert.Equal("19", Seg(f, 19))
                       Assert.False(f.BtnBackSegment.Enabled)
                       Assert.True(f.BtnNextSegment.Enabled)
                       UI.Pump(700)

                       Dim top1200 = LineSpan(f)(2)
                       ' Lowering the top of the scale from 1200 to 600 must raise the line. The
                       ' flag is set at once and cleared after the redraw, and the topmost
                       ' DarkCyan y shrinks.
                       f.CmbYmax.Text = "600"
                       Assert.True(f.gYsize_Change)
                       UI.Pump(1000)
                       Assert.False(f.gYsize_Change)
                       Assert.Equal("600", f.befCmbY)
                       Assert.True(LineSpan(f)(2) < top1200)
                   Finally
                       f.CmbYmax.Text = "1200"
                       CloseAndClear(f)
                   End Try
               End Sub)
    End Sub

    ''' <summary>On page 20-39 a 0:00 step takes a segment's width as on page 00-19; a layout switch on a last page keeps
    ''' the start where it fits and Next goes on to 99.</summary>
    <Fact>
    Public Sub LaterPageZeroStepAndLayoutSwitchOnLastPage()
        UI.Run(Sub()
                   Dim f = OpenWith25Segments(22)
                   Try
                       f.BtnNextSegment.PerformClick()
                       Assert.Equal("20", Seg(f, 0))
                       Dim w = f.upPict.Image.Width
                       ' Row 22 lasts 0:00, yet page 20's five rows still end at a quarter of the
                       ' width.
                       Assert.InRange(LineSpan(f)(1), w \ 4 - 3, w \ 4 + 3)
                       Do While f.BtnNextSegment.Enabled
                           f.BtnNextSegment.PerformClick()
                       Loop
                       ' Each run is the unit followed by the expected starts, continuing from the
                       ' previous page. From 80 at 5 a page: 80 85 90 95. From 95 at 10 the start
                       ' drops to 90. From 90 at 20 it drops to 80.
                       For Each run In {"5 80 85 90 95", "10 90", "20 80", "10 80 90", "5 90 95"}
                           Dim unit = run.Split(" "c)(0)
                           CType(f.Controls.Find("seg_" & unit, True)(0), RadioButton).Checked = True
                           UI.Pump(700)
                           Dim starts As New List(Of String) From {unit, Seg(f, 0)}
                           Do While f.BtnNextSegment.Enabled
                               f.BtnNextSegment.PerformClick()
                               starts.Add(Seg(f, 0))
                           Loop
                           Assert.Equal(run, String.Join(" ", starts))
                           Assert.Equal("99", Seg(f, CInt(unit) - 1))
                       Next
                   Finally
                       CloseAndClear(f)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Trend 2 opened and closed over trend 1 (100 °C over 1:00, 500 °C over 2:00): trend 1 still rebuilds its
    ''' picture at a new scale (2: the profile from x 30 at 330 pixels an hour; the old one at 132 is gone).</summary>
    <Fact>
    Public Sub ClosingTrend2LeavesTrend1Redrawing()
        UI.Run(Sub()
                   UI.Start()
                   ChartTests.LoadTable("100,1:00", "500,2:00")
                   Dim fm = ChartTests.OpenTrend1()
                   Try
                       UI.Host.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.PerformClick()
                       UI.Pump(800)
                       UI.Host.gFormSegment.Close()
                       UI.Pump(300)
                       fm.CmbTime.SelectedItem = "2"
                       UI.Pump(500)
                       Dim bmp = CType(fm.upPic.Image, Bitmap)
                       ' At scale 2, the half-hour point lies at x 30 + 330/2 = 195. At the old
                       ' 132 pixels an hour it lay at 30 + 66 = 96, which must no longer be drawn.
                       Assert.True(ChartTests.Drawn(bmp, 195, 355, Color.DarkCyan))
                       Assert.False(ChartTests.Drawn(bmp, 96, 355, Color.DarkCyan))
                   Finally
                       ChartTests.CloseTrend1(fm)
                   End Try
               End Sub)
    End Sub
End Class
