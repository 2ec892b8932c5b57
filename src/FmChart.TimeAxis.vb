' Works out how many hours the chart's time axis should span from the recorded total in
' gTotalSecond and the scale chosen in CmbTime, then sizes the chart pictures to match. The total
' is cut to whole hours. A branch for each scale then raises that count, in most cases to a
' multiple of the scale, and adds one more step when seconds run past an exact step. The hour
' count is stored in totalh and turned into a pixel width from Col, So and the scale. That width,
' or P1 and P2 when it is below Page, goes to upPic, PicMid, LowPic and ChartRight. gTotalSecond
' and CmbTime.Text must hold their current values before the call, and cbar and amari are left set
' on the form afterward.
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class FmChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives its result only through shared state: cbar, amari, totalh, ChartRight and the widths
    ''' of the three picture boxes. Everything is worked out again on each call from gTotalSecond
    ''' and the scale, so calling it twice with the same inputs gives the same sizes.
    ''' </summary>
    Public Sub Scr_kan()
        Dim axisHours, k As Integer
        ' The scale is the combo box text read as a number, such as "20" giving 20. CInt throws
        ' InvalidCastException when the text is not numeric, so the combo must hold a number here.
        ' The value picks the branch below and divides the width at the end.
        Dim chartMode As Integer = CInt(CmbTime.Text)
        Dim kakko, maxxstr, maxdigitXs As String
        Dim secParts() As String
        Dim milliSecX As String
        Dim chart_timeX, maxdigitX, maxdigit, maxlenght, t, tempx, XMAXTEMP As Integer
        ' The number of seconds in one hour. The case labels below are written as multiples of it,
        ' so timedevide1 * 50 is the exact second count of a 50-hour run.
        Dim timedevide1 As Integer = 3600
        Dim seconds As Double
        Dim milli As Boolean = False

        ' Both divisions are integer divisions, so leftover minutes and seconds are dropped. For
        ' example, 7300 s gives 121 minutes and then 2 whole hours.
        seconds = gTotalSecond \ 60
        seconds = seconds \ 60

        ' maxdigitX is the length of the hour text. It is compared with the length of the part
        ' before any decimal point to tell whether the text has a fractional part.
        maxdigitX = CStr(seconds).Length

        ' secParts(0) holds the whole hours and secParts(1) exists only when the text contains a
        ' point. maxdigit is the width of the whole part.
        secParts = Split(CStr(seconds), ".")
        maxdigit = secParts(0).Length
        If maxdigitX > maxdigit Then
            maxlenght = secParts(1).Length '小数点以下の部分
            ' maxlenght - maxlenght + 1 is always 1, so this keeps only the first digit after the
            ' point. milliSecX becomes the whole part, a point, and that one digit.
            milliSecX = secParts(1).Substring(0, maxlenght - maxlenght + 1)
            milliSecX = secParts(0) + "." + milliSecX
            milli = True
        Else
            milliSecX = secParts(0)
        End If
        ' cbar gets the same whole-hour count as text. Its Length then gives the digit count that
        ' kakko carries into the later branches.
        cbar = gTotalSecond \ 60 \ 60
        ' kakko is the number of digits in the whole-hour count, held as text ("1" for 0 to 9 h,
        ' "2" for 10 to 99 h, and so on). Several branches below choose their rounding rule by it.
        kakko = cbar.Length
        ' Mid from the last position returns only the final character, so chart_timeX is the last
        ' digit of the hour count. For 23 h it is 3.
        chart_timeX = Mid(cbar, kakko)
        ' amari is what must be added to reach the next multiple of ten hours. For 23 h it is 10 -
        ' 3 = 7, giving 30.
        amari = 10 - chart_timeX
        ' A last digit of 0 gives 10, and that is reset to 0 so a count already on a ten, such as
        ' 40 h, is not pushed up to 50.
        If amari = 10 Then
            amari = 0
        End If
        ' XMAXTEMP is the hour count that the scale branches round. Without a fractional part it
        ' is simply the whole hours in cbar.
        If milli = True Then
            XMAXTEMP = CInt(milliSecX) + 1
        Else
            XMAXTEMP = cbar
        End If

        ' Each branch turns XMAXTEMP into axisHours, the axis length in hours, made a multiple of
        ' chartMode. k is the extra step added when the recording runs past the last whole step.
        ' It stays 0 when gTotalSecond is exactly on a step or above the branch's upper limit.
        Select Case chartMode
            ' Scale 1 steps by one hour, so any whole-hour count is already a multiple of it and
            ' only k can add to it.
            Case 1
                ' Up to 3600 s the whole-hour count is 0 or 1 and nothing is added. For example,
                ' 3600 s gives an axis of 1 and 1800 s an axis of 0.
                If gTotalSecond < 3601 Then
                    k = 0
                ElseIf gTotalSecond < 180001 Then
                    Select Case gTotalSecond
                        Case timedevide1 * 2, timedevide1 * 3, timedevide1 * 4, timedevide1 * 5, timedevide1 * 6, timedevide1 * 7, timedevide1 * 8, timedevide1 * 9
                            k = 0
                        Case timedevide1 * 10, timedevide1 * 11, timedevide1 * 12, timedevide1 * 13, timedevide1 * 14, timedevide1 * 15, timedevide1 * 16, timedevide1 * 17
                            k = 0
                        Case timedevide1 * 18, timedevide1 * 19, timedevide1 * 20, timedevide1 * 21, timedevide1 * 22, timedevide1 * 23, timedevide1 * 24, timedevide1 * 25
                            k = 0
                        Case timedevide1 * 26, timedevide1 * 27, timedevide1 * 28, timedevide1 * 29, timedevide1 * 30, timedevide1 * 31, timedevide1 * 32, timedevide1 * 33
                            k = 0
                        Case timedevide1 * 34, timedevide1 * 35, timedevide1 * 36, timedevide1 * 37, timedevide1 * 38, timedevide1 * 39, timedevide1 * 40, timedevide1 * 41
                            k = 0
                        Case timedevide1 * 42, timedevide1 * 43, timedevide1 * 44, timedevide1 * 45, timedevide1 * 46, timedevide1 * 47, timedevide1 * 48, timedevide1 * 49
                            k = 0
                        Case timedevide1 * 50
                            k = 0
                        Case Else
                            k = 1
                    End Select
                End If
                ' For example, 5400 s gives 1 whole hour and is not an exact hour, so k is 1 and
                ' the axis is 2. Exactly 7200 s gives 2 with k 0.
                axisHours = XMAXTEMP + k

            ' Scale 2 makes the axis an even number of hours. An odd count is raised by one, and
            ' an even count gets k = 2 when seconds run past it.
            Case 2
                If gTotalSecond < 7201 Then
                    k = 0
                ElseIf gTotalSecond < 360001 Then
                    Select Case gTotalSecond
                        Case 14400, 21600, 28800, 36000, 43200, 50400, 57600, 64800, 72000, 79200
                            k = 0
                        Case 86400, 93600, 100800, 108000, 115200, 122400, 129600, 136800, 144000, 151200, 158400
                            k = 0
                        Case 165600, 172800, 180000, 187200, 194400, 201600, 208800, 216000, 223200, 230400, 237600
                            k = 0
                        Case 244800, 252000, 259200, 266400, 273600, 280800, 288000, 295200, 302400, 309600
                            k = 0
                        Case 316800, 324000, 331200, 338400, 345600, 352800, 360000
                            k = 0
                        Case Else
                            k = 2
                    End Select


                End If
                ' chart_timeX is set to the last digit of XMAXTEMP so its parity can be tested.
                ' For four or more digits none of these cases match, and chart_timeX keeps the
                ' last digit of cbar found above.
                Select Case kakko
                    Case "1"
                        chart_timeX = XMAXTEMP
                    Case "2"
                        maxdigitX = CStr(XMAXTEMP).Length
                        chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    Case "3"
                        maxdigitX = CStr(XMAXTEMP).Length
                        chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                End Select


                ' An odd last digit means an odd hour count, which one more hour makes even,
                ' whatever k is. For example, 5400 s is 1 h and becomes 2. 7300 s is 2 h with k 2
                ' and becomes 4.
                Select Case chart_timeX
                    Case 1, 3, 5, 7, 9
                        axisHours = XMAXTEMP + 1
                    Case Else
                        axisHours = XMAXTEMP + k
                End Select
            ' Scale 5 rounds the hour count up to a multiple of five. The k test treats totals of
            ' up to 18000 s (5 h) as needing nothing more, and above that an exact multiple of 5
            ' h, up to 250 h, as also needing nothing.
            Case 5
                If gTotalSecond < timedevide1 * 5 + 1 Then
                    k = 0

                ElseIf gTotalSecond < 900001 Then
                    Select Case gTotalSecond
                        Case timedevide1 * 10, timedevide1 * 15, timedevide1 * 20, timedevide1 * 25, timedevide1 * 30, timedevide1 * 35, timedevide1 * 40, timedevide1 * 45, timedevide1 * 50, timedevide1 * 55
                            k = 0
                        Case timedevide1 * 60, timedevide1 * 65, timedevide1 * 70, timedevide1 * 75, timedevide1 * 80, timedevide1 * 85, timedevide1 * 90, timedevide1 * 95, timedevide1 * 100, timedevide1 * 105
                            k = 0
                        Case timedevide1 * 110, timedevide1 * 115, timedevide1 * 120, timedevide1 * 125, timedevide1 * 130, timedevide1 * 135, timedevide1 * 140, timedevide1 * 145, timedevide1 * 150, timedevide1 * 155
                            k = 0
                        Case timedevide1 * 160, timedevide1 * 165, timedevide1 * 170, timedevide1 * 175, timedevide1 * 180, timedevide1 * 185, timedevide1 * 190, timedevide1 * 195, timedevide1 * 200, timedevide1 * 205
                            k = 0
                        Case timedevide1 * 210, timedevide1 * 215, timedevide1 * 220, timedevide1 * 225, timedevide1 * 230, timedevide1 * 235, timedevide1 * 240, timedevide1 * 245, timedevide1 * 250
                            k = 0
                        Case Else
                            k = 5
                    End Select


                End If
                Select Case kakko
                    Case "1"
                        chart_timeX = XMAXTEMP
                    Case "2"
                        maxdigitX = CStr(XMAXTEMP).Length
                        chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    Case "3"
                        maxdigitX = CStr(XMAXTEMP).Length
                        chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                End Select

                ' The last digit decides how far the next multiple of five is: 1 or 6 needs 4,
                ' down to 4 or 9 needing 1. For example, 12 h ends in 2 and becomes 15. Only an
                ' ending of 0 or 5 takes k, so 36100 s (10 h plus 100 s) gives 15, while exactly
                ' 36000 s gives 10.
                Select Case chart_timeX
                    Case 1, 6
                        axisHours = XMAXTEMP + 4
                    Case 2, 7
                        axisHours = XMAXTEMP + 3
                    Case 3, 8
                        axisHours = XMAXTEMP + 2
                    Case 4, 9
                        axisHours = XMAXTEMP + 1
                    Case Else
                        axisHours = XMAXTEMP + k
                End Select


            ' Scale 10 rounds to the next ten hours with amari. The k test covers totals above 10
            ' h up to 1764000 s (490 h), where only exact multiples of 10 h keep k at 0.
            Case 10
                If gTotalSecond < timedevide1 * 10 + 1 Then
                    k = 0
                ElseIf gTotalSecond < 1764001 Then

                    Select Case gTotalSecond
                        Case timedevide1 * 20, timedevide1 * 30, timedevide1 * 40, timedevide1 * 50, timedevide1 * 60, timedevide1 * 70, timedevide1 * 80, timedevide1 * 90, timedevide1 * 100, timedevide1 * 110
                            k = 0
                        Case timedevide1 * 120, timedevide1 * 130, timedevide1 * 140, timedevide1 * 150, timedevide1 * 160, timedevide1 * 170, timedevide1 * 180, timedevide1 * 190, timedevide1 * 200, timedevide1 * 210, timedevide1 * 220
                            k = 0
                        Case timedevide1 * 230, timedevide1 * 240, timedevide1 * 250, timedevide1 * 260, timedevide1 * 270, timedevide1 * 280, timedevide1 * 290, timedevide1 * 300, timedevide1 * 310, timedevide1 * 320
                            k = 0
                        Case timedevide1 * 330, timedevide1 * 340, timedevide1 * 350, timedevide1 * 360, timedevide1 * 370, timedevide1 * 380, timedevide1 * 390, timedevide1 * 400, timedevide1 * 410, timedevide1 * 420
                            k = 0
                        Case timedevide1 * 430, timedevide1 * 440, timedevide1 * 450, timedevide1 * 460, timedevide1 * 470, timedevide1 * 480, timedevide1 * 490
                            k = 0
                        Case Else
                            k = 10
                    End Select


                End If
                ' When the count has a fractional part, XMAXTEMP differs from cbar, so amari is
                ' worked out again from the last digit of XMAXTEMP. Otherwise the amari from
                ' above, based on the same hours, is kept.
                If milli = True Then
                    maxdigitX = CStr(XMAXTEMP).Length
                    chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    amari = 10 - chart_timeX
                    If amari = 10 Then
                        amari = 0
                    End If
                End If


                ' A one-digit count is always under 10 h, where k is 0, so only amari is added: 7
                ' h becomes 10. For two or three digits, k adds a further ten when seconds run
                ' past an exact step. For example, 72100 s is 20 h, amari is 0, and the axis is
                ' 30.
                Select Case kakko
                    Case "1"
                        axisHours = XMAXTEMP + amari
                    Case "2"
                        axisHours = XMAXTEMP + amari + k
                    Case "3"
                        axisHours = XMAXTEMP + amari + k
                End Select
            ' Scale 20 uses a k test over totals above 20 h up to 3528000 s (980 h), where only
            ' exact multiples of 20 h keep k at 0.
            Case 20
                If gTotalSecond < timedevide1 * 20 + 1 Then
                    k = 0
                ElseIf gTotalSecond < 3528001 Then


                    Select Case gTotalSecond
                        Case timedevide1 * 40, timedevide1 * 60, timedevide1 * 80, timedevide1 * 100, timedevide1 * 120, timedevide1 * 140, timedevide1 * 160, timedevide1 * 180, timedevide1 * 200
                            k = 0
                        Case timedevide1 * 220, timedevide1 * 240, timedevide1 * 260, timedevide1 * 280, timedevide1 * 300, timedevide1 * 320, timedevide1 * 340, timedevide1 * 360, timedevide1 * 380, timedevide1 * 400
                            k = 0
                        Case timedevide1 * 420, timedevide1 * 440, timedevide1 * 460, timedevide1 * 480, timedevide1 * 500, timedevide1 * 520, timedevide1 * 540, timedevide1 * 560, timedevide1 * 580, timedevide1 * 600
                            k = 0
                        Case timedevide1 * 620, timedevide1 * 640, timedevide1 * 660, timedevide1 * 680, timedevide1 * 700, timedevide1 * 720, timedevide1 * 740, timedevide1 * 760, timedevide1 * 780, timedevide1 * 800
                            k = 0
                        Case timedevide1 * 820, timedevide1 * 840, timedevide1 * 860, timedevide1 * 880, timedevide1 * 900, timedevide1 * 920, timedevide1 * 940, timedevide1 * 960, timedevide1 * 980
                            k = 0
                        Case Else
                            k = 20
                    End Select
                End If
                If milli = True Then
                    maxdigitX = CStr(XMAXTEMP).Length
                    chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    amari = 10 - chart_timeX
                    If amari = 10 Then
                        amari = 0
                    End If
                End If
                ' tempx is the hour count raised to the next ten, which is still either a multiple
                ' of 20 or ten short of one.
                tempx = XMAXTEMP + amari
                ' The listed values are every multiple of 20 from 20 to 980. When the count
                ' already sits exactly on one with no rounding and seconds remain, one more
                ' 20-hour step is added. For example, 40 h plus 100 s gives tempx 60.
                If k = 20 And amari = 0 Then
                    Select Case tempx
                        Case 20, 40, 60, 80, 100, 120, 140, 160, 180
                            tempx = tempx + k
                        Case 200, 220, 240, 260, 280, 300, 320, 340, 360, 380
                            tempx = tempx + k
                        Case 400, 420, 440, 460
                            tempx = tempx + k
                        Case 480, 500, 520, 540
                            tempx = tempx + k
                        Case 560, 580, 600, 620, 640, 660, 680, 700, 720, 740
                            tempx = tempx + k
                        Case 760, 780, 800, 820, 840, 860, 880, 900, 920, 940
                            tempx = tempx + k
                        Case 960, 980
                            tempx = tempx + k
                    End Select
                End If
                ' The quotient prints with a decimal when tempx is an odd multiple of ten, and
                ' then 10 more makes it a multiple of 20. For example, 41 h rounds to 50, 50 / 20
                ' = 2.5 prints as "2.5", and the axis becomes 60. Exactly 40 h gives "2" and stays
                ' 40, and 7 h gives tempx 10, "0.5", and an axis of 20.
                seconds = tempx / chartMode
                maxdigitXs = CStr(seconds).Length
                If maxdigitXs > 2 Then
                    axisHours = tempx + 10
                Else
                    axisHours = tempx
                End If

            ' Scale 50 uses a k test over totals above 50 h up to 8640000 s (2400 h), where only
            ' exact multiples of 50 h keep k at 0.
            Case 50
                If gTotalSecond < timedevide1 * 50 + 1 Then
                    k = 0
                ElseIf gTotalSecond < 8640001 Then


                    Select Case gTotalSecond
                        Case timedevide1 * 50, timedevide1 * 100, timedevide1 * 150, timedevide1 * 200, timedevide1 * 250, timedevide1 * 300, timedevide1 * 350, timedevide1 * 400, timedevide1 * 450, timedevide1 * 500
                            k = 0
                        Case timedevide1 * 550, timedevide1 * 600, timedevide1 * 650, timedevide1 * 700, timedevide1 * 750, timedevide1 * 800, timedevide1 * 850, timedevide1 * 900, timedevide1 * 950, timedevide1 * 1000
                            k = 0
                        Case timedevide1 * 1050, timedevide1 * 1100, timedevide1 * 1150, timedevide1 * 1200, timedevide1 * 1250, timedevide1 * 1300, timedevide1 * 1350, timedevide1 * 1400, timedevide1 * 1450, timedevide1 * 1500
                            k = 0
                        Case timedevide1 * 1550, timedevide1 * 1600, timedevide1 * 1650, timedevide1 * 1700, timedevide1 * 1750, timedevide1 * 1800, timedevide1 * 1850, timedevide1 * 1900, timedevide1 * 1950, timedevide1 * 2000
                            k = 0
                        Case timedevide1 * 2050, timedevide1 * 2100, timedevide1 * 2150, timedevide1 * 2200, timedevide1 * 2250, timedevide1 * 2300, timedevide1 * 2350
                            k = 0
                        Case timedevide1 * 2400
                            k = 0
                        Case Else
                            k = 50
                    End Select

                End If
                If milli = True Then
                    maxdigitX = CStr(XMAXTEMP).Length
                    chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    amari = 10 - chart_timeX
                    If amari = 10 Then
                        amari = 0
                    End If
                End If


                ' For kakko "1" and "2", a quotient longer than two characters means tempx is not a
                ' whole multiple of 50. For example, 70 gives "1.4" and the axis is set to 100, while
                ' 30 gives "0.6" and 3 h (tempx 10) "0.2", and the axis is 50.
                Select Case kakko
                    Case "1", "2"
                        tempx = XMAXTEMP + amari
                        seconds = tempx / chartMode
                        maxdigitXs = CStr(seconds).Length
                        If CInt(maxdigitXs) > 2 Then
                            If seconds > 1 Then
                                axisHours = 100
                            Else
                                axisHours = 50
                            End If
                        Else
                            ' A tempx that divides evenly is 0 or 50 here, and the added k covers
                            ' seconds past an exact 50 h. For example, 50 h plus 100 s has amari 0
                            ' and k 50, so the axis becomes 100.
                            If k = 50 And amari = 0 Then
                                axisHours = tempx + k
                            Else
                                axisHours = tempx
                            End If
                        End If
                    ' From 100 h up, the last two digits of tempx decide the step to the next
                    ' multiple of 50, since tempx always ends in 0.
                    Case "3", "4"
                        tempx = XMAXTEMP + amari
                        maxdigitXs = CStr(tempx).Length
                        ' Mid from the second-to-last position returns the last two characters,
                        ' such as "30" from "230" or "1230". An ending of "00" is read as 0.
                        chart_timeX = Mid(tempx, maxdigitXs - 1)
                        ' Each ending is raised to the next 50: 230 ends in 30 and becomes 250,
                        ' and 1260 ends in 60 and becomes 1300. An ending of 0 or 50 is already a
                        ' multiple and takes only k. For example, 250 h plus 100 s gives 300.
                        Select Case chart_timeX
                            Case 10, 60
                                axisHours = tempx + 40
                            Case 20, 70
                                axisHours = tempx + 30
                            Case 30, 80
                                axisHours = tempx + 20
                            Case 40, 90
                                axisHours = tempx + 10
                            Case 0, 50
                                axisHours = tempx + k
                        End Select

                End Select

            ' Scale 100 uses a k test over totals above 100 h up to 17640000 s (4900 h), where
            ' only exact multiples of 100 h keep k at 0.
            Case 100
                If gTotalSecond < timedevide1 * 100 + 1 Then
                    k = 0
                ElseIf gTotalSecond < 17640001 Then
                    Select Case gTotalSecond
                        Case timedevide1 * 100, timedevide1 * 200, timedevide1 * 300, timedevide1 * 400, timedevide1 * 500, timedevide1 * 600, timedevide1 * 700, timedevide1 * 800, timedevide1 * 900, timedevide1 * 1000
                            k = 0
                        Case timedevide1 * 1100, timedevide1 * 1200, timedevide1 * 1300, timedevide1 * 1400, timedevide1 * 1500, timedevide1 * 1600, timedevide1 * 1700, timedevide1 * 1800, timedevide1 * 1900, timedevide1 * 2000
                            k = 0
                        Case timedevide1 * 2100, timedevide1 * 2200, timedevide1 * 2300, timedevide1 * 2400, timedevide1 * 2500, timedevide1 * 2600, timedevide1 * 2700, timedevide1 * 2800, timedevide1 * 2900, timedevide1 * 3000
                            k = 0
                        Case timedevide1 * 3100, timedevide1 * 3200, timedevide1 * 3300, timedevide1 * 3400, timedevide1 * 3500, timedevide1 * 3600, timedevide1 * 3700, timedevide1 * 3800, timedevide1 * 3900, timedevide1 * 4000
                            k = 0
                        Case timedevide1 * 4100, timedevide1 * 4200, timedevide1 * 4300, timedevide1 * 4400, timedevide1 * 4500, timedevide1 * 4600, timedevide1 * 4700, timedevide1 * 4800
                            k = 0
                        Case timedevide1 * 4900
                            k = 0
                        Case Else
                            k = 100
                    End Select

                End If
                If milli = True Then
                    maxdigitX = CStr(XMAXTEMP).Length
                    chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    amari = 10 - chart_timeX
                    If amari = 10 Then
                        amari = 0
                    End If
                End If


                Select Case kakko
                    ' For kakko "1" and "2", any tempx from 10 to 90 prints with a decimal (50 /
                    ' 100 gives "0.5") and the axis becomes 100. A tempx of exactly 100 is kept, plus
                    ' k when the run spills past it.
                    Case "1", "2"
                        tempx = XMAXTEMP + amari
                        seconds = CStr(tempx / chartMode)
                        maxdigitXs = CStr(seconds).Length
                        If CInt(maxdigitXs) > 2 Then
                            axisHours = 100
                        Else
                            If k = 100 And amari = 0 Then
                                axisHours = tempx + k
                            Else
                                axisHours = tempx
                            End If
                        End If
                    ' The last two digits give the distance to the next hundred. For example, 230
                    ' h ends in 30 and gets 70 to reach 300. An ending of "00" takes only k, so
                    ' 300 h plus 100 s becomes 400.
                    Case "3", "4"
                        tempx = XMAXTEMP + amari
                        maxdigitXs = CStr(tempx).Length
                        chart_timeX = Mid(tempx, maxdigitXs - 1)
                        Select Case chart_timeX
                            Case 10
                                axisHours = tempx + 90
                            Case 20
                                axisHours = tempx + 80
                            Case 30
                                axisHours = tempx + 70
                            Case 40
                                axisHours = tempx + 60
                            Case 50
                                axisHours = tempx + 50
                            Case 60
                                axisHours = tempx + 40
                            Case 70
                                axisHours = tempx + 30
                            Case 80
                                axisHours = tempx + 20
                            Case 90
                                axisHours = tempx + 10
                            Case 0
                                axisHours = tempx + k
                        End Select

                End Select
            ' The largest scale uses a fixed 10000-hour axis whatever the total, and k and amari
            ' are not used.
            Case 10000
                axisHours = 10000
            ' The remaining scales share one rounding path. First a nested choice sets k for each
            ' scale, then tempx is raised to the next hundred, and then a per-scale step takes it
            ' to a multiple of the scale. A chartMode missing from the inner list leaves k at 0
            ' but still gets the hundred rounding.
            Case Else
                Select Case chartMode
                    ' Above 200 h and up to 35280000 s (9800 h), an exact multiple of 200 h keeps
                    ' k at 0, and any other total adds 200.
                    Case 200
                        If gTotalSecond < timedevide1 * 200 + 1 Then
                            k = 0
                        ElseIf gTotalSecond < 35280001 Then
                            Select Case gTotalSecond
                                Case timedevide1 * 200, timedevide1 * 400, timedevide1 * 600, timedevide1 * 800, timedevide1 * 1000, timedevide1 * 1200, timedevide1 * 1400, timedevide1 * 1600, timedevide1 * 1800, timedevide1 * 2000
                                    k = 0
                                Case timedevide1 * 2200, timedevide1 * 2400, timedevide1 * 2600, timedevide1 * 2800, timedevide1 * 3000, timedevide1 * 3200, timedevide1 * 3400, timedevide1 * 3600, timedevide1 * 3800, timedevide1 * 4000
                                    k = 0
                                Case timedevide1 * 4200, timedevide1 * 4400, timedevide1 * 4600, timedevide1 * 4800, timedevide1 * 5000, timedevide1 * 5200, timedevide1 * 5400, timedevide1 * 5600, timedevide1 * 5800, timedevide1 * 6000
                                    k = 0
                                Case timedevide1 * 6200, timedevide1 * 6400, timedevide1 * 6600, timedevide1 * 6800, timedevide1 * 7000, timedevide1 * 7200, timedevide1 * 7400, timedevide1 * 7600, timedevide1 * 7800, timedevide1 * 8000
                                    k = 0
                                Case timedevide1 * 8200, timedevide1 * 8400, timedevide1 * 8600, timedevide1 * 8800, timedevide1 * 9000, timedevide1 * 9200, timedevide1 * 9400, timedevide1 * 9600
                                    k = 0
                                Case timedevide1 * 9800
                                    k = 0
                                Case Else
                                    k = 200
                            End Select

                        End If
                    ' Above 500 h and up to 35994000 s, the listed values are the exact multiples
                    ' of 500 h from 1000 to 9500 h. Only those keep k at 0.
                    Case 500
                        If gTotalSecond < timedevide1 * 500 + 1 Then
                            k = 0
                        ElseIf gTotalSecond < 35994001 Then
                            Select Case gTotalSecond
                                Case timedevide1 * 1000, timedevide1 * 1500, timedevide1 * 2000, timedevide1 * 2500, timedevide1 * 3000, timedevide1 * 3500, timedevide1 * 4000, timedevide1 * 4500, timedevide1 * 5000, timedevide1 * 5500
                                    k = 0
                                Case timedevide1 * 6000, timedevide1 * 6500, timedevide1 * 7000, timedevide1 * 7500, timedevide1 * 8000, timedevide1 * 8500, timedevide1 * 9000, timedevide1 * 9500
                                    k = 0
                                Case Else
                                    k = 500
                            End Select

                        End If
                    ' Above 1000 h, only exact multiples of 1000 h from 2000 to 9000 h keep k at
                    ' 0, and any other total in range adds 1000.
                    Case 1000
                        If gTotalSecond < timedevide1 * 1000 + 1 Then
                            k = 0
                        ElseIf gTotalSecond < 35994001 Then
                            Select Case gTotalSecond
                                Case timedevide1 * 2000, timedevide1 * 3000, timedevide1 * 4000, timedevide1 * 5000, timedevide1 * 6000, timedevide1 * 7000, timedevide1 * 8000
                                    k = 0
                                Case timedevide1 * 9000
                                    k = 0
                                Case Else
                                    k = 1000
                            End Select

                        End If
                    ' Above 2000 h, only exactly 4000, 6000 or 8000 h keep k at 0, and any other
                    ' total in range adds 2000.
                    Case 2000
                        If gTotalSecond < timedevide1 * 2000 + 1 Then
                            k = 0
                        ElseIf gTotalSecond < 35994001 Then
                            Select Case gTotalSecond
                                Case timedevide1 * 4000, timedevide1 * 6000
                                    k = 0
                                Case timedevide1 * 8000
                                    k = 0
                                Case Else
                                    k = 2000
                            End Select

                        End If
                    ' Above 5000 h and up to 35994000 s, k is set to 5000 for totals in that
                    ' range.
                    Case 5000
                        If gTotalSecond < timedevide1 * 5000 + 1 Then
                            k = 0
                        ElseIf gTotalSecond < 35994001 Then
                            Select Case gTotalSecond
                                Case timedevide1 * 5000
                                    k = 0
                                Case Else
                                    k = 5000
                            End Select

                        End If
                End Select
                If milli = True Then
                    maxdigitX = CStr(XMAXTEMP).Length
                    chart_timeX = Mid(CStr(XMAXTEMP), maxdigitX)
                    amari = 10 - chart_timeX
                    If amari = 10 Then
                        amari = 0
                    End If
                End If

                ' The count is first rounded to the next ten with amari, then the last two digits
                ' take it to the next hundred: 230 becomes 300. An ending of "00" adds nothing
                ' here; k is applied per scale below. A one-digit tempx (0) is read whole.
                tempx = XMAXTEMP + amari
                maxdigitXs = CStr(tempx).Length
                chart_timeX = Mid(tempx, Max(maxdigitXs - 1, 1))
                Select Case chart_timeX
                    Case 10
                        axisHours = tempx + 90
                    Case 20
                        axisHours = tempx + 80
                    Case 30
                        axisHours = tempx + 70
                    Case 40
                        axisHours = tempx + 60
                    Case 50
                        axisHours = tempx + 50
                    Case 60
                        axisHours = tempx + 40
                    Case 70
                        axisHours = tempx + 30
                    Case 80
                        axisHours = tempx + 20
                    Case 90
                        axisHours = tempx + 10
                    Case 0
                        axisHours = tempx
                End Select
                ' The digit count of the hundred-rounded axis is taken again. It gates the
                ' per-scale steps below, which index into the text and assume no more than three
                ' or four digits.
                maxdigitXs = CStr(axisHours).Length

                ' Each scale now raises the hundred-rounded count to its own multiple, reading the
                ' hundreds digit from the text. For scales 200 to 1000 this step is taken only for
                ' three- or four-digit hour counts (kakko "3" or "4"), and smaller counts keep the
                ' hundred rounding.
                Select Case chartMode
                    Case 200
                        Select Case kakko
                            Case "3"
                                ' Under four digits the first character is the hundreds digit. A
                                ' result that has already grown to 1000 is a multiple of 200 and
                                ' is left alone.
                                If maxdigitXs < 4 Then
                                    maxxstr = CStr(axisHours).Substring(0, 1)
                                    Select Case maxxstr
                                        ' An odd hundreds digit gets 100 to reach an even hundred,
                                        ' which is a multiple of 200: 300 becomes 400. An even one
                                        ' takes k when the whole hours already sit on it.
                                        Case 1, 3, 5, 7, 9
                                            axisHours = axisHours + 100
                                        Case 0, 2, 4, 6, 8
                                            ' The test for axisHours equal to XMAXTEMP holds only
                                            ' when neither amari nor the hundred rounding changed
                                            ' the count. For example, 400 h plus 100 s stays at
                                            ' 400 after rounding, 4 is even, and k lifts it to
                                            ' 600.
                                            If k = 200 And axisHours = XMAXTEMP Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                            Case "4"
                                If maxdigitXs < 5 Then
                                    ' With four digits the second character is the hundreds digit,
                                    ' so 1300 reads "3", which is odd, and becomes 1400.
                                    maxxstr = CStr(axisHours).Substring(1, 1)
                                    Select Case maxxstr
                                        Case 1, 3, 5, 7, 9
                                            axisHours = axisHours + 100
                                        Case 0, 2, 4, 6, 8
                                            If k = 200 And axisHours = XMAXTEMP Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                        End Select
                    Case 500
                        Select Case kakko
                            Case "3"
                                If maxdigitXs < 4 Then
                                    maxxstr = CStr(axisHours).Substring(0, 1)
                                    ' The hundreds digit gives the distance to the next multiple
                                    ' of 500: 1 or 6 needs 400, down to 4 or 9 needing 100. For
                                    ' example, 230 h rounds to 300, reads "3", and becomes 500.
                                    Select Case maxxstr
                                        Case 1, 6
                                            axisHours = axisHours + 400
                                        Case 2, 7
                                            axisHours = axisHours + 300
                                        Case 3, 8
                                            axisHours = axisHours + 200
                                        Case 4, 9
                                            axisHours = axisHours + 100
                                        Case 0, 5
                                            ' Here amari = 0 is the test for a count that needed
                                            ' no rounding to ten. For example, 500 h plus 100 s
                                            ' has amari 0 and k 500, so the axis becomes 1000.
                                            If k = 500 And amari = 0 Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                            Case "4"
                                If maxdigitXs < 5 Then
                                    maxxstr = CStr(axisHours).Substring(1, 1)
                                    ' The same table is read from the second character for four
                                    ' digits. For example, 1200 reads "2" and gets 300 to reach
                                    ' 1500.
                                    Select Case maxxstr
                                        Case 1, 6
                                            axisHours = axisHours + 400
                                        Case 2, 7
                                            axisHours = axisHours + 300
                                        Case 3, 8
                                            axisHours = axisHours + 200
                                        Case 4, 9
                                            axisHours = axisHours + 100
                                        Case 0, 5
                                            If k = 500 And amari = 0 Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                        End Select
                    Case 1000
                        Select Case kakko
                            Case "3"
                                If maxdigitXs < 4 Then
                                    maxxstr = CStr(axisHours).Substring(0, 1)
                                    ' For three-digit counts, a hundreds digit from 5 to 9 gets
                                    ' what it lacks to reach 1000. For example, 700 becomes 1000.
                                    Select Case maxxstr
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
                                            If k = 1000 And amari = 0 Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                            Case "4"
                                If maxdigitXs < 5 Then
                                    maxxstr = CStr(axisHours).Substring(1, 1)
                                    ' For four digits, the hundreds digit is raised to the next
                                    ' thousand: 2300 reads "3" and gets 700 to become 3000. An
                                    ' ending of "000" takes k instead, so 3000 h plus 100 s
                                    ' becomes 4000.
                                    Select Case maxxstr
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
                                            If k = 1000 And amari = 0 Then
                                                axisHours = axisHours + k
                                            End If
                                    End Select
                                End If
                        End Select
                    Case 2000
                        ' First the hundreds digit is taken to the next thousand. Then an odd
                        ' thousands digit gains 1000, so the result is a multiple of 2000: 2300
                        ' becomes 3000 and then 4000. A three-digit value is read as 0 thousands:
                        ' 300 becomes 1000 and then 2000.
                        If maxdigitXs < 5 Then
                            maxxstr = CStr(axisHours).PadLeft(4, "0"c).Substring(1, 1)
                            Select Case maxxstr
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
                            ' The length is checked again because the first stage can carry into
                            ' five digits, and the thousands digit is then read from the first
                            ' character.
                            maxdigitXs = CStr(axisHours).Length
                            If maxdigitXs < 5 Then
                                maxxstr = CStr(axisHours).Substring(0, 1)
                                Select Case maxxstr
                                    Case 1, 3, 5, 7, 9
                                        axisHours = axisHours + 1000
                                    Case 2, 4, 6, 8
                                        If k = 2000 And amari = 0 Then
                                            axisHours = axisHours + k
                                        End If
                                End Select
                            End If
                        End If
                    Case 5000
                        ' The same two stages apply for 5000: 2300 becomes 3000, then 2000 more
                        ' gives 5000, and 300 becomes 1000, then 5000.
                        If maxdigitXs < 5 Then
                            maxxstr = CStr(axisHours).PadLeft(4, "0"c).Substring(1, 1)
                            Select Case maxxstr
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
                            maxdigitXs = CStr(axisHours).Length
                            ' After the first stage the value is a whole thousand, so its first
                            ' character is the thousands digit that the 5000 table reads, as long
                            ' as the value is still under five digits.
                            If maxdigitXs < 5 Then
                                maxxstr = CStr(axisHours).Substring(0, 1)
                                Select Case maxxstr
                                    Case 1, 6
                                        axisHours = axisHours + 4000
                                    Case 2, 7
                                        axisHours = axisHours + 3000
                                    Case 3, 8
                                        axisHours = axisHours + 2000
                                    Case 4, 9
                                        axisHours = axisHours + 1000
                                    Case 0, 5
                                        If k = 5000 And amari = 0 Then
                                            axisHours = axisHours + k
                                        End If
                                End Select
                            End If
                        End If
                End Select


        End Select

        ' totalh keeps the axis length in hours for use outside this method.
        totalh = axisHours

        ' The hour count is divided by a tenth of the scale and multiplied by Col, then offset by
        ' So. For example, scale 20 and 60 h give 60 / 2 = 30 times Col, plus So. Scale 1 divides
        ' by 0.1, which gives ten times Col per hour. CInt rounds the result to a whole pixel
        ' count.
        t = CInt(totalh * Col / CSng(chartMode / 10) + So)

        ' A width below Page is replaced by P1, and the same width is given to all three picture
        ' boxes so they stay aligned.
        If t < Page Then
            upPic.Width = P1
            PicMid.Width = P1
            LowPic.Width = P1
        Else
            upPic.Width = t
            PicMid.Width = t
            LowPic.Width = t
        End If
        ' The same scaling is used with a fixed 30 in place of So, and ChartRight falls back to P2
        ' under the same Page test.
        t = CInt(totalh * Col / CSng(chartMode / 10) + 30)

        If t < Page Then
            ChartRight = P2
        Else
            ChartRight = t
        End If
        milli = False

    End Sub

End Class
