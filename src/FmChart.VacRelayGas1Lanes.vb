' Plots chart lanes: a line graph of the gGraphYVaccum samples on TempDataGraph(2), three
' two-level logic lanes on EventGraph(1) to EventGraph(3) driven by columns 0 to 2 of goEvent, and
' per-row on/off bars from mainData on EventGraph(0). Each plain "ten" method draws only sample
' g_ptx and takes its time offset from CountTi or CountEv, which Count2 steps through 0, 5, ...,
' 55. Each "_2" method redraws samples 0 to g_ptx-1 with its own local offset counter. All
' horizontal positions start at ChartLeft and use a pixels-per-hour factor built from Col and
' CmbTime.Text.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class FmChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one segment of the line graph, ending at sample g_ptx. The sample's time in seconds
    ''' plus CountTi is turned into hours and scaled by x.
    ''' </summary>
    Sub Graph_ten3()
        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single

        ' The first sample first plots a start point at the left edge and the top row (13), so the
        ' first segment starts from there.
        If g_ptx = 0 Then
            G1 = xBase
            G2 = 13
            TempDataGraph(2).DrawLineGraph(G1, G2, Color.BlueViolet, 2)
        End If

        ' "5", "2" and "1" keep the fractional divisor (0.5, 0.2, 0.1), because CInt would round
        ' all three to 0. Other entries are rounded, so "60" gives x = Col / 6.
        If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
            x = Col / (CmbTime.Text / 10)

        Else
            x = Col / CInt(CmbTime.Text / 10)
        End If
        ' Example: gPVTime = 3540 and CountTi = 60 give 1 hour. With Col = 48 and "60" selected, x
        ' is 8, so G1 = ChartLeft + 8.
        G1 = xBase + ((gPVTime(g_ptx) + CountTi) / 60 / 60) * x
        ' Values up to 3000 are mapped downward from the baseline row 373. With VacDrPo = 0.12, a
        ' value of 1000 gives 373 - 120 = 253. Larger values are pinned to row 13.
        If gGraphYVaccum(g_ptx) < 3001 Then
            G2 = 373 - (gGraphYVaccum(g_ptx) * VacDrPo)
        Else
            G2 = 13
        End If
        TempDataGraph(2).DrawLineGraph(G1, G2, Color.BlueViolet, 2)

    End Sub
    ''' <summary>
    ''' Redraws every sample before g_ptx through DrawLineGraph2, using the same scaling as
    ''' Graph_ten3 but with a locally computed time offset.
    ''' </summary>
    Sub Graph_ten3_2()
        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single
        ' The counter is stepped before use, so sample 0 gets 5, sample 10 gets 55 and sample 11
        ' wraps back to 0. In general the offset is ((I + 1) * 5) mod 60.
        Dim CountTime As Short = 0
        For I = 0 To g_ptx - 1

            If CountTime = 55 Then
                CountTime = 0
            Else
                CountTime = CountTime + 5
            End If
            If I = 0 Then
                G1 = xBase
                G2 = 13
                TempDataGraph(2).DrawLineGraph2(G1, G2, Color.BlueViolet, 2)
            End If

            If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                x = Col / (CmbTime.Text / 10)

            Else
                x = Col / CInt(CmbTime.Text / 10)
            End If
            ' The same hour conversion as the single-sample draw, with CountTime used in place of
            ' CountTi.
            G1 = xBase + ((gPVTime(I) + CountTime) / 60 / 60) * x
            If gGraphYVaccum(I) < 3001 Then
                G2 = 373 - (gGraphYVaccum(I) * VacDrPo)
            Else
                G2 = 13
            End If
            TempDataGraph(2).DrawLineGraph2(G1, G2, Color.BlueViolet, 2)

        Next

    End Sub
    ''' <summary>
    ''' For each of gValidRows schedule rows, converts the "h:m" text in columns 1, 2 and 3 into
    ''' minutes and then into x offsets (minutes / 60 * VPe). It passes these to
    ''' EventGraph(0).ChartOnPic at a left edge that advances by TimPo(I) for each row. Time that
    ''' runs past a row's start is carried into the next row as xVDurOn or xVDurOff.
    ''' </summary>
    Sub Graph_VOut()

        Dim aTime() As String = {"0", "0"}
        Dim mTime() As String = {"0", "0"}
        Dim kTime() As String = {"0", "0"}
        Dim VPe As Double
        Dim VFrTim As Integer
        Dim VToTim As Integer
        Dim VOffTim As Integer
        Dim xBase As Double
        Dim xVDurOn As Integer
        Dim xVDurOff As Integer
        Dim vTimPrint As Double = 0
        Dim vTimPrint2 As Double = 0
        ' 6000 minutes stands for "no time". Any value above 5999 is treated as this marker and
        ' never produces a carry.
        Dim cForOn As Integer = 6000
        Dim preOnFlg As Boolean = False
        Dim preOffFlg As Boolean = False

        xBase = ChartLeft
        xVDurOn = 0
        xVDurOff = 0
        ' Any exception, such as a cell without a colon or with non-numeric text, ends the whole
        ' pass silently. Rows after the failing one are left undrawn.
        Try
            ' A "-" in the first cell means there is no schedule data, so nothing is drawn.
            If mainData(0, 0) = "-" Then
                Exit Sub
            End If
            For I = 0 To gValidRows - 1

                ' Minutes = hours * 60 + minutes, so "01:30" gives 90. The string parts are
                ' converted implicitly.
                aTime = Split(mainData(I, 1), ":")
                VFrTim = aTime(0) * 60
                VFrTim = aTime(1) + VFrTim

                ' A "-" means this row has no on time. The 6000 marker places the on offset at 100
                ' * VPe.
                If mainData(I, 2) = "-" Then
                    VToTim = cForOn
                Else
                    mTime = Split(mainData(I, 2), ":")
                    VToTim = CInt(mTime(0)) * 60
                    VToTim = CInt(mTime(1)) + VToTim
                End If

                If mainData(I, 3) = "-" Then
                    VOffTim = cForOn
                Else
                    kTime = Split(mainData(I, 3), ":")
                    VOffTim = CInt(kTime(0)) * 60
                    VOffTim = CInt(kTime(1)) + VOffTim
                End If

                ' Recomputed for every row from the same combo text, so all rows share one scale.
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    VPe = Col / (CmbTime.Text / 10)
                Else
                    VPe = Col / CInt(CmbTime.Text / 10)
                End If

                ' A carry left by the previous row is checked against this row's start minutes. If
                ' it fits, it becomes the drawn width vTimPrint; otherwise it is reduced by those
                ' minutes and kept for the next row.
                If xVDurOn > 0 Then
                    If xVDurOn <= VFrTim Then
                        vTimPrint = xVDurOn / 60 * VPe
                        xVDurOn = 0
                    ElseIf xVDurOn > VFrTim Then
                        ' Example: a carry of 100 against a start of 60 leaves 40 for the
                        ' following row.
                        xVDurOn = xVDurOn - VFrTim
                    Else
                        xVDurOn = 0
                    End If
                Else

                End If
                If xVDurOff > 0 Then
                    If xVDurOff <= VFrTim Then
                        vTimPrint2 = xVDurOff / 60 * VPe
                        xVDurOff = 0
                    ElseIf xVDurOff > VFrTim Then
                        xVDurOff = xVDurOff - VFrTim
                    Else
                        xVDurOff = 0
                    End If
                Else

                End If
                ' An on time later than the row start spills over. Example: start "01:30" (90) and
                ' on "02:10" (130) store a carry of 40. The on time is replaced by the 6000
                ' marker, so this row's own on offset becomes 100 * VPe.
                If VFrTim < VToTim Then
                    If VToTim > 5999 Then
                    Else
                        ' This overwrites any carry still pending from earlier rows.
                        xVDurOn = VToTim - VFrTim
                        VToTim = cForOn
                    End If
                Else

                End If

                ' Same spill rule for the off time, kept in xVDurOff and later drawn as
                ' vTimPrint2.
                If VFrTim < VOffTim Then
                    If VOffTim > 5999 Then
                    Else
                        xVDurOff = VOffTim - VFrTim
                        VOffTim = cForOn

                    End If
                Else

                End If

                ' Stored per row. With a 6000 marker this is 100 * VPe; an on time of "01:10" (70)
                ' gives about 1.17 * VPe.
                VacOn(I) = VToTim / 60 * VPe
                VacOff(I) = VOffTim / 60 * VPe
                If preOnFlg = True Then
                    If VOffTim > 0 Then
                        If VToTim > 5999 Then
                        Else
                        End If
                    Else

                    End If
                Else


                End If
                If preOffFlg = True Then
                    If VToTim > 0 Then
                        If VOffTim > 5999 Then
                        Else
                        End If
                    Else

                    End If
                Else


                End If
                ' VacN and VacF are passed as the two vertical levels of this lane. TimPo(I) is
                ' the row's width.
                EventGraph(0).ChartOnPic(I, xBase, VacOn(I), VacOff(I), VacN, VacF, TimPo(I), vTimPrint, vTimPrint2, preOnFlg, preOffFlg, VPe)
                ' The next row starts where this one ends. The carry widths are cleared so that
                ' only the row that consumed a carry draws it.
                xBase = xBase + CSng(TimPo(I))
                vTimPrint = 0
                vTimPrint2 = 0

            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Draws one step of the logic lane on EventGraph(1) for sample g_ptx. Column 0 of goEvent
    ''' selects the level: 0 picks VacF and 1 picks VacN.
    ''' </summary>
    Sub Graph_VOnten2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single

        Try
            ' On the first sample, a point at ChartLeft at the chosen level is drawn first, so the
            ' lane starts at the left edge.
            If goEvent(g_ptx, 0) = 0 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = VacF
                    EventGraph(1).DrawLogicLine(G1, G2, Color.Red, 1)
                End If
                G2 = VacF

            ElseIf goEvent(g_ptx, 0) = 1 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = VacN
                    EventGraph(1).DrawLogicLine(G1, G2, Color.Red, 1)
                End If
                G2 = VacN
            End If
            If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                x = Col / (CmbTime.Text / 10)

            Else
                x = Col / CInt(CmbTime.Text / 10)
            End If
            ' The time offset comes from CountEv, which Count2 advances alongside CountTi.
            G1 = xBase + ((gPVTime(g_ptx) + CountEv) / 60 / 60) * x
            EventGraph(1).DrawLogicLine(G1, G2, Color.Red, 1)

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Redraws the EventGraph(1) lane for samples 0 to g_ptx-1 through DrawLogicLine2. The local
    ''' offset counter starts at 0 and is stepped to 5 before sample 0.
    ''' </summary>
    Sub Graph_VOnten2_2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single
        Dim CountTime As Short
        Try

            For I = 0 To g_ptx - 1
                If CountTime = 55 Then
                    CountTime = 0
                Else
                    CountTime = CountTime + 5
                End If
                ' As in the single-step draw, only 0 and 1 set a level. Any other value keeps the
                ' previous sample's G2, or 0 on the first sample.
                If goEvent(I, 0) = 0 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = VacF
                        EventGraph(1).DrawLogicLine2(G1, G2, Color.Red, 1)
                    End If
                    G2 = VacF

                ElseIf goEvent(I, 0) = 1 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = VacN
                        EventGraph(1).DrawLogicLine2(G1, G2, Color.Red, 1)
                    End If
                    G2 = VacN
                End If
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    x = Col / (CmbTime.Text / 10)

                Else
                    x = Col / CInt(CmbTime.Text / 10)
                End If
                ' Hours from the sample time plus the replay offset, scaled the same way as in the
                ' live draw.
                G1 = xBase + ((gPVTime(I) + CountTime) / 60 / 60) * x
                EventGraph(1).DrawLogicLine2(G1, G2, Color.Red, 1)

            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Advances both shared offsets by 5 and wraps 55 back to 0. This gives the single-sample draws
    ''' their offset; it must be called between samples for consecutive points to differ by 5.
    ''' </summary>
    Sub Count2()
        If CountEv = 55 Then
            CountEv = 0
        Else
            CountEv += 5
        End If
        If CountTi = 55 Then
            CountTi = 0
        Else
            CountTi += 5
        End If
    End Sub
    ''' <summary>
    ''' Same row parsing, carry handling and drawing as Graph_VOut, but it reads columns 4 and 5,
    ''' fills RelOn and RelOff, and draws with levels RelN and RelF.
    ''' </summary>
    Sub Graph_ROut()


        Dim aTime() As String = {"0", "0"}
        Dim mTime() As String = {"0", "0"}
        Dim kTime() As String = {"0", "0"}
        Dim VPe As Double
        Dim VFrTim As Integer
        Dim VToTim As Integer
        Dim VOffTim As Integer
        Dim xBase As Double
        Dim xVDurOn As Integer
        Dim xVDurOff As Integer
        Dim vTimPrint As Double = 0
        Dim vTimPrint2 As Double = 0
        Dim cForOn As Integer = 6000

        Dim preOnFlg As Boolean = False
        Dim preOffFlg As Boolean = False

        xBase = ChartLeft
        xVDurOn = 0
        xVDurOff = 0
        Try
            If mainData(0, 0) = "-" Then
                Exit Sub
            End If

            For I = 0 To gValidRows - 1


                aTime = Split(mainData(I, 1), ":")
                VFrTim = aTime(0) * 60
                VFrTim = aTime(1) + VFrTim

                ' A "-" gives the 6000 marker, the same as in the other lanes.
                If mainData(I, 4) = "-" Then
                    VToTim = cForOn
                Else
                    mTime = Split(mainData(I, 4), ":")
                    VToTim = CInt(mTime(0)) * 60
                    VToTim = CInt(mTime(1)) + VToTim
                End If

                If mainData(I, 5) = "-" Then
                    VOffTim = cForOn
                Else
                    kTime = Split(mainData(I, 5), ":")
                    VOffTim = CInt(kTime(0)) * 60
                    VOffTim = CInt(kTime(1)) + VOffTim
                End If

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    VPe = Col / (CmbTime.Text / 10)
                Else
                    VPe = Col / CInt(CmbTime.Text / 10)
                End If

                If xVDurOn > 0 Then
                    If xVDurOn <= VFrTim Then
                        vTimPrint = xVDurOn / 60 * VPe
                        xVDurOn = 0
                    ElseIf xVDurOn > VFrTim Then
                        xVDurOn = xVDurOn - VFrTim
                    Else
                        xVDurOn = 0
                    End If
                Else

                End If
                If xVDurOff > 0 Then
                    If xVDurOff <= VFrTim Then
                        vTimPrint2 = xVDurOff / 60 * VPe
                        xVDurOff = 0
                    ElseIf xVDurOff > VFrTim Then
                        xVDurOff = xVDurOff - VFrTim
                    Else
                        xVDurOff = 0
                    End If
                Else

                End If
                ' A later on time is turned into a carry, and the marker is drawn for this row.
                If VFrTim < VToTim Then
                    If VToTim > 5999 Then
                    Else
                        xVDurOn = VToTim - VFrTim
                        VToTim = cForOn
                    End If
                Else

                End If

                If VFrTim < VOffTim Then
                    If VOffTim > 5999 Then
                    Else
                        xVDurOff = VOffTim - VFrTim
                        VOffTim = cForOn

                    End If
                Else

                End If

                ' Offsets are minutes / 60 * VPe. Example: 90 minutes with VPe = 8 gives 12.
                RelOn(I) = VToTim / 60 * VPe
                RelOff(I) = VOffTim / 60 * VPe
                If preOnFlg = True Then
                    If VOffTim > 0 Then
                        If VToTim > 5999 Then
                        Else
                        End If
                    Else

                    End If
                Else


                End If
                If preOffFlg = True Then
                    If VToTim > 0 Then
                        If VOffTim > 5999 Then
                        Else
                        End If
                    Else

                    End If
                Else

                End If
                ' Drawn on EventGraph(0), the same surface used by the other two row charts.
                EventGraph(0).ChartOnPic(I, xBase, RelOn(I), RelOff(I), RelN, RelF, TimPo(I), vTimPrint, vTimPrint2, preOnFlg, preOffFlg, VPe)
                xBase = xBase + CSng(TimPo(I))
                vTimPrint = 0
                vTimPrint2 = 0
            Next

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Draws one step of the lane on EventGraph(2) from column 1 of goEvent. Here the x scaling is
    ''' done inside each branch.
    ''' </summary>
    Sub Graph_ROnten2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single

        Try
            ' Because the scaling sits inside the branches, any value other than 0 or 1 leaves
            ' both G1 and G2 at 0, and the line is drawn to that point.
            If goEvent(g_ptx, 1) = 0 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = RelF
                    EventGraph(2).DrawLogicLine(G1, G2, Color.Red, 2)
                End If
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    x = Col / (CmbTime.Text / 10)

                Else
                    x = Col / CInt(CmbTime.Text / 10)
                End If
                ' The offset comes from CountEv, the same counter the other logic lanes use.
                G1 = xBase + ((gPVTime(g_ptx) + CountEv) / 60 / 60) * x
                G2 = RelF

            ElseIf goEvent(g_ptx, 1) = 1 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = RelN
                    EventGraph(2).DrawLogicLine(G1, G2, Color.Red, 2)
                End If
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    x = Col / (CmbTime.Text / 10)

                Else
                    x = Col / CInt(CmbTime.Text / 10)
                End If
                G1 = xBase + ((gPVTime(g_ptx) + CountEv) / 60 / 60) * x
                G2 = RelN
            End If

            ' Draws with width argument 2.
            EventGraph(2).DrawLogicLine(G1, G2, Color.Red, 2)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Redraws the EventGraph(2) lane for all samples before g_ptx, with offsets ((I + 1) * 5) mod
    ''' 60.
    ''' </summary>
    Sub Graph_ROnten2_2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single
        Dim CountTime As Short
        Try

            For I = 0 To g_ptx - 1
                If CountTime = 55 Then
                    CountTime = 0
                Else
                    CountTime = CountTime + 5
                End If
                ' Only 0 and 1 choose RelF or RelN. Any other value reuses the last G2.
                If goEvent(I, 1) = 0 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = RelF
                        EventGraph(2).DrawLogicLine2(G1, G2, Color.Red, 2)
                    End If
                    G2 = RelF

                ElseIf goEvent(I, 1) = 1 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = RelN
                        EventGraph(2).DrawLogicLine2(G1, G2, Color.Red, 2)
                    End If
                    G2 = RelN
                End If
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    x = Col / (CmbTime.Text / 10)

                Else
                    x = Col / CInt(CmbTime.Text / 10)
                End If
                ' Same hour conversion as the other replays.
                G1 = xBase + ((gPVTime(I) + CountTime) / 60 / 60) * x
                EventGraph(2).DrawLogicLine2(G1, G2, Color.Red, 2)

            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same row parsing and carry logic as Graph_VOut, but it reads columns 6 and 7, fills Gs1On
    ''' and Gs1Off, and draws with levels Gs1N and Gs1F.
    ''' </summary>
    Sub Graph_G1Out()


        Dim aTime() As String = {"0", "0"}
        Dim mTime() As String = {"0", "0"}
        Dim kTime() As String = {"0", "0"}
        Dim VPe As Double
        Dim VFrTim As Integer
        Dim VToTim As Integer
        Dim VOffTim As Integer
        Dim xBase As Double
        Dim xVDurOn As Integer
        Dim xVDurOff As Integer
        Dim vTimPrint As Double = 0
        Dim vTimPrint2 As Double = 0
        Dim cForOn As Integer = 6000
        Dim preOnFlg As Boolean = False
        Dim preOffFlg As Boolean = False

        xBase = ChartLeft
        xVDurOn = 0
        xVDurOff = 0
        Try
            If mainData(0, 0) = "-" Then
                Exit Sub
            End If
            For I = 0 To gValidRows - 1


                aTime = Split(mainData(I, 1), ":")
                VFrTim = aTime(0) * 60
                VFrTim = aTime(1) + VFrTim

                ' A "-" gives the 6000 marker. Otherwise the text is parsed as hours and minutes.
                If mainData(I, 6) = "-" Then
                    VToTim = cForOn
                Else
                    mTime = Split(mainData(I, 6), ":")
                    VToTim = CInt(mTime(0)) * 60
                    VToTim = CInt(mTime(1)) + VToTim
                End If

                If mainData(I, 7) = "-" Then
                    VOffTim = cForOn
                Else
                    kTime = Split(mainData(I, 7), ":")
                    VOffTim = CInt(kTime(0)) * 60
                    VOffTim = CInt(kTime(1)) + VOffTim
                End If

                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    VPe = Col / (CmbTime.Text / 10)
                Else
                    VPe = Col / CInt(CmbTime.Text / 10)
                End If

                If xVDurOn > 0 Then
                    If xVDurOn <= VFrTim Then
                        vTimPrint = xVDurOn / 60 * VPe
                        xVDurOn = 0
                    ElseIf xVDurOn > VFrTim Then
                        xVDurOn = xVDurOn - VFrTim
                    Else
                        xVDurOn = 0
                    End If
                Else

                End If
                If xVDurOff > 0 Then
                    If xVDurOff <= VFrTim Then
                        vTimPrint2 = xVDurOff / 60 * VPe
                        xVDurOff = 0
                    ElseIf xVDurOff > VFrTim Then
                        xVDurOff = xVDurOff - VFrTim
                    Else
                        xVDurOff = 0
                    End If
                Else

                End If
                ' Example: start 30 and on 45 store a carry of 15. The next row with a start of 15
                ' or more then draws 15 / 60 * VPe.
                If VFrTim < VToTim Then
                    If VToTim > 5999 Then
                    Else
                        xVDurOn = VToTim - VFrTim
                        VToTim = cForOn
                    End If
                Else

                End If

                If VFrTim < VOffTim Then
                    If VOffTim > 5999 Then
                    Else
                        xVDurOff = VOffTim - VFrTim
                        VOffTim = cForOn

                    End If
                Else

                End If

                ' If the on time is no later than the row start, it keeps its own value, such as
                ' 20 minutes giving about 0.33 * VPe.
                Gs1On(I) = VToTim / 60 * VPe
                Gs1Off(I) = VOffTim / 60 * VPe
                If preOnFlg = True Then
                    If VOffTim > 0 Then
                        If VToTim > 5999 Then
                        Else
                        End If
                    Else

                    End If
                Else


                End If
                If preOffFlg = True Then
                    If VToTim > 0 Then
                        If VOffTim > 5999 Then
                        Else
                        End If
                    Else


                    End If
                Else

                End If
                ' Each row is drawn at the running left edge, after which the edge advances by
                ' TimPo(I).
                EventGraph(0).ChartOnPic(I, xBase, Gs1On(I), Gs1Off(I), Gs1N, Gs1F, TimPo(I), vTimPrint, vTimPrint2, preOnFlg, preOffFlg, VPe)
                xBase = xBase + CSng(TimPo(I))
                vTimPrint = 0
                vTimPrint2 = 0
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws one step of the lane on EventGraph(3) from column 2 of goEvent, with 0 mapped to Gs1F
    ''' and 1 mapped to Gs1N.
    ''' </summary>
    Sub Graph_G1Onten2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single

        Try
            ' Sample 0 first plots a start point at ChartLeft, so the lane begins at the left
            ' edge.
            If goEvent(g_ptx, 2) = 0 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = Gs1F
                    EventGraph(3).DrawLogicLine(G1, G2, Color.Red, 3)
                End If

                G2 = Gs1F

            ElseIf goEvent(g_ptx, 2) = 1 Then
                If g_ptx = 0 Then
                    G1 = xBase
                    G2 = Gs1N
                    EventGraph(3).DrawLogicLine(G1, G2, Color.Red, 3)
                End If

                G2 = Gs1N
            End If
            If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                x = Col / (CmbTime.Text / 10)

            Else
                x = Col / CInt(CmbTime.Text / 10)
            End If
            ' Position uses CountEv, so every logic lane drawn between two Count2 calls gets the
            ' same offset.
            G1 = xBase + ((gPVTime(g_ptx) + CountEv) / 60 / 60) * x
            EventGraph(3).DrawLogicLine(G1, G2, Color.Red, 3)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Redraws the EventGraph(3) lane for samples 0 to g_ptx-1 through DrawLogicLine2.
    ''' </summary>
    Sub Graph_G1Onten2_2()

        Dim x As Double
        Dim xBase As Integer = ChartLeft
        Dim G1 As Single
        Dim G2 As Single
        Dim CountTime As Short
        Try

            For I = 0 To g_ptx - 1
                If CountTime = 55 Then
                    CountTime = 0
                Else
                    CountTime = CountTime + 5
                End If
                ' Only 0 and 1 set the level. Any other value carries the previous level forward.
                If goEvent(I, 2) = 0 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = Gs1F
                        EventGraph(3).DrawLogicLine2(G1, G2, Color.Red, 3)
                    End If

                    G2 = Gs1F

                ElseIf goEvent(I, 2) = 1 Then
                    If I = 0 Then
                        G1 = xBase
                        G2 = Gs1N
                        EventGraph(3).DrawLogicLine2(G1, G2, Color.Red, 3)
                    End If

                    G2 = Gs1N
                End If
                If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
                    x = Col / (CmbTime.Text / 10)

                Else
                    x = Col / CInt(CmbTime.Text / 10)
                End If
                ' The local counter replaces CountEv, so the replay does not depend on the shared
                ' counters' current values.
                G1 = xBase + ((gPVTime(I) + CountTime) / 60 / 60) * x
                EventGraph(3).DrawLogicLine2(G1, G2, Color.Red, 3)

            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
