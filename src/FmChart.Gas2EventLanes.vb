' Converts each data row's on and off clock times into dot offsets for three event lanes and hands
' every row to EventGraph(0).ChartOnPic, moving the x position across rows by each row's TimPo
' width. An edge that falls after a row's own minutes is carried forward and drawn as an offset in
' a later row. Companion methods plot sample states from goEvent at their gPVTime positions on
' EventGraph 4, 5 and 6, either for the latest index g_ptx or for every earlier index. Graph_Reset
' ties these together: it may rebind the graph objects to upPic and LowPic, runs the row passes,
' and runs the point passes only when bSTS_StateFlag is set. Every method turns CmbTime's text
' into dots per hour from Col in the same way, and a click on either picture box redraws the whole
' chart.
Partial Public Class FmChart
	Inherits System.Windows.Forms.Form
	
	'==者に
	'-----------
	
	'---------------【全体処理設定】---------------------
	'***************経過グラフ***************************
	'各イベントべつの時刻
	
	Public Sub Graph_G2Out()
		' Row time strings are split on ":" into hours and minutes. The {"0","0"} starting values
		' are replaced by Split on every row before they are read.
		Dim sGet() As String = {"0", "0"}
		Dim offParts() As String = {"0", "0"}
		Dim onParts() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim onTime As Integer
		
		Dim offTime As Integer
		
		' These hold the dot offset of an edge carried over from an earlier row. They reach
		' ChartOnPic for one row only and are zeroed after it.
		Dim carryOnDots As Double = 0 'チャートスタート時
		Dim carryOffDots As Double = 0
		' 6000 minutes means no edge in this row. It is one past the 5999 limit tested below, so a
		' real edge time is at most 5999.
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		' The start x begins at ChartLeft and grows by each row's TimPo, so row i starts at
		' ChartLeft plus the widths of rows 0 to i-1.
		stPosX = ChartLeft
		Dim carryOn As Integer = 0
		Dim carryOff As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim dotsPerHour As Double '1時間で何ドット
		
		' Any exception inside the Try ends the whole pass without a message, for example a time
		' string that is not numeric. Rows already handed to ChartOnPic stay drawn.
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			' The loop runs only when mainData(0,0) is not "-". gValidRows sets how many rows are
			' read, and 0 draws nothing.
			For i = 0 To gValidRows - 1
				' Column 1 holds the row's time as "h:mm", and tmingP becomes total minutes;
				' "1:30" gives 1*60+30 = 90. A string without ":" makes sGet(1) out of range, and
				' the exception ends the pass.
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				' Columns 8 and 9 hold this lane's on and off times in the same "h:mm" form. A "-"
				' in either column means no edge, and that edge takes the 6000 sentinel.
				If mainData(i, 8) = "-" Then
					onTime = maxTime
				Else
					onParts = Split(mainData(i, 8), ":")
					onTime = CInt(onParts(0)) * 60 
					onTime = CInt(onParts(1)) + onTime
				End If
				
				If mainData(i, 9) = "-" Then
					offTime = maxTime
				Else
					offParts = Split(mainData(i, 9), ":")
					offTime = CInt(offParts(0)) * 60
					offTime = CInt(offParts(1)) + offTime
				End If
				
				' For "10", CInt(1) gives dotsPerHour = Col, and for "20" it gives Col/2. The
				' three small values skip CInt because 0.5, 0.2 and 0.1 would round to 0. So "5"
				' gives Col/0.5 = 2*Col.
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				' Consume a carry from an earlier row before this row can set a new one. The carry
				' shrinks by each row's tmingP until it fits, then becomes a dot offset for one
				' row. Example: a carry of 15 with rows of 10 leaves 5, then the next row gets 5 /
				' 60 * dotsPerHour.
				If carryOn > 0 Then
					If carryOn <= tmingP Then
						carryOnDots = carryOn / 60 * dotsPerHour
						carryOn = 0
					ElseIf carryOn > tmingP Then
						carryOn = carryOn - tmingP
					Else
						carryOn = 0
					End If
				End If
				
				' The off edge keeps its own carry under the same rules, so an on edge and an off
				' edge can be pending for different rows at once.
				If carryOff > 0 Then
					If carryOff <= tmingP Then
						
						carryOffDots = carryOff / 60 * dotsPerHour
						carryOff = 0
					ElseIf carryOff > tmingP Then
						carryOff = carryOff - tmingP
					Else
						carryOff = 0
					End If
				End If
				
				' An edge later than the row's own minutes does not fall in this row. With tmingP
				' 10 and onTime 25, the carry becomes 15 and onTime becomes 6000. An edge at or
				' before tmingP stays and is drawn inside this row. A new carry replaces any carry
				' still pending from an earlier row.
				If tmingP < onTime Then
					If onTime <= 5999 Then
						carryOn = onTime - tmingP
						onTime = maxTime
					Else
						
					End If
				End If
				
				If tmingP < offTime Then
					If offTime <= 5999 Then
						carryOff = offTime - tmingP
						offTime = maxTime
					Else
						
					End If
				End If
				
				' Minutes / 60 * dotsPerHour gives dots. The 6000 sentinel lands past the row, so no
				' edge shows.
				Gs2On(i) = onTime / 60 * dotsPerHour
				Gs2Off(i) = offTime / 60 * dotsPerHour
				
				If preOnFlg = True Then
					If offTime > 0 Then
						If onTime > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If onTime > 0 Then
						If offTime > 5999 Then
						Else
						End If
					End If
				End If
				
				' ChartOnPic receives the row index, the left x, the on and off dot offsets, the
				' lane's two Y values Gs2N and Gs2F, the row width TimPo(i), the carried offsets,
				' the two flags and the scale. Both flags stay False for the whole method.
				EventGraph(0).ChartOnPic(i, stPosX, Gs2On(i), Gs2Off(i), Gs2N, Gs2F, _
				CSng(TimPo(i)), carryOnDots, carryOffDots, preOnFlg, preOffFlg, dotsPerHour) 'Levelより2分前との値より取得
				stPosX = stPosX + CSng(TimPo(i))
				' Zeroing here keeps each carried offset to the single row where its carry ran
				' out.
				carryOnDots = 0
				carryOffDots = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ44
	Public Sub Graph_G2Onten2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim xStart As Integer = ChartLeft
		Dim laneY As Single
		' Only the sample at index g_ptx is plotted. Column 3 of goEvent picks the lane: 0 selects
		' Gs2F, 1 selects Gs2N, and any other value leaves laneY at 0. With gPVTime 1800, CountEv
		' 0 and dotsPerHour 120, the point lands 60 dots right of ChartLeft.
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.４
			If goEvent(g_ptx, 3) = 0 Then
				' With g_ptx = 0 an extra point is drawn at the chart's left edge, x = xStart = ChartLeft.
				If g_ptx = 0 Then EventGraph(4).DrawLogicLine(xStart, Gs2F, Color.Red, 4)
				laneY = Gs2F
			ElseIf goEvent(g_ptx, 3) = 1 Then
				If g_ptx = 0 Then EventGraph(4).DrawLogicLine(xStart, Gs2N, Color.Red, 4)
				laneY = Gs2N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				dotsPerHour = Col / (CmbTime.Text / 10)
			Else
				dotsPerHour = Col / CInt(CmbTime.Text / 10)
			End If
			
			' Time plus CountEv is divided by 3600 and then scaled by dotsPerHour.
			EventGraph(4).DrawLogicLine(xStart + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * dotsPerHour), laneY, Color.Red, 4)
			
		Catch ex As Exception
		End Try
	End Sub
	
	''' <summary>
	''' Redraws the points for every sample before g_ptx with DrawLogicLine2, using secOffset where
	''' the single-point version uses CountEv. When g_ptx is 0 the loop draws nothing.
	''' </summary>
	Public Sub Graph_G2Onten2_2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim i As Long
		Dim xStart As Integer = ChartLeft
		Dim secOffset As Short
		Dim laneY As Single
		Try
			For i = 0 To g_ptx - 1
				' secOffset runs 5, 10, …, 55, 0, 5, …, so point i is shifted by 0 to 55 before
				' scaling. Point 0 gets 5 and point 11 gets 0.
				If secOffset = 55 Then
					secOffset = 0
				Else
					secOffset = secOffset + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.４
				If goEvent(i, 3) = 0 Then
					' Only sample 0 gets the extra point at the chart's left edge, so that point
					' is drawn once per redraw.
					If i = 0 Then EventGraph(4).DrawLogicLine2(xStart, Gs2F, Color.Red, 4)
					laneY = Gs2F
				ElseIf goEvent(i, 3) = 1 Then
					If i = 0 Then EventGraph(4).DrawLogicLine2(xStart, Gs2N, Color.Red, 4)
					laneY = Gs2N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(4).DrawLogicLine2(xStart + ((gPVTime(i) + secOffset) / 60 / 60 * dotsPerHour), laneY, Color.Red, 4)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'Electronic0 [Sv-pv]分没　→　ｾﾝｻｰｱｯﾌﾟ有→　
	Public Sub Graph_E1Out()
		' This row pass works like Graph_G2Out but reads the on and off times from columns 10 and
		' 11. It fills Ev1On and Ev1Off and uses the lane between Ev1N and Ev1F.
		Dim sGet() As String = {"0", "0"}
		Dim offParts() As String = {"0", "0"}
		Dim onParts() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim onTime As Integer
		
		Dim offTime As Integer
		
		Dim carryOnDots As Double = 0 'チャートスタート時
		Dim carryOffDots As Double = 0
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		stPosX = ChartLeft
		Dim carryOn As Integer = 0
		Dim carryOff As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim dotsPerHour As Double '1時間で何ドット
		
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			For i = 0 To gValidRows - 1
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				If mainData(i, 10) = "-" Then
					onTime = maxTime
				Else
					onParts = Split(mainData(i, 10), ":")
					onTime = CInt(onParts(0)) * 60 
					onTime = CInt(onParts(1)) + onTime
				End If
				
				If mainData(i, 11) = "-" Then
					offTime = maxTime
				Else
					offParts = Split(mainData(i, 11), ":")
					offTime = CInt(offParts(0)) * 60
					offTime = CInt(offParts(1)) + offTime
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				
				If carryOn > 0 Then
					If carryOn <= tmingP Then
						carryOnDots = carryOn / 60 * dotsPerHour
						carryOn = 0
					ElseIf carryOn > tmingP Then
						carryOn = carryOn - tmingP
					Else
						carryOn = 0
					End If
				End If
				
				
				If carryOff > 0 Then
					If carryOff <= tmingP Then
						
						carryOffDots = carryOff / 60 * dotsPerHour
						carryOff = 0
					ElseIf carryOff > tmingP Then
						carryOff = carryOff - tmingP
					Else
						carryOff = 0
					End If
				End If
				
				
				If tmingP < onTime Then
					If onTime <= 5999 Then
						carryOn = onTime - tmingP
						onTime = maxTime
					Else
						
					End If
				End If
				
				If tmingP < offTime  Then
					If offTime <= 5999 Then
						carryOff = offTime - tmingP
						offTime = maxTime
					Else
						
					End If
				End If
				
				Ev1On(i) = onTime / 60 * dotsPerHour
				Ev1Off(i) = offTime / 60 * dotsPerHour
				
				If preOnFlg = True Then
					If offTime > 0 Then
						If onTime > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If onTime > 0 Then
						If offTime > 5999 Then
						Else
						End If
					End If
				End If
				
				' Rows are still drawn through EventGraph(0), as in the other row passes. Only the
				' lane Y values and the target arrays differ.
				EventGraph(0).ChartOnPic(i, stPosX, Ev1On(i), Ev1Off(i), Ev1N, Ev1F, _
				CSng(TimPo(i)), carryOnDots, carryOffDots, preOnFlg, preOffFlg, dotsPerHour) 'Levelより2分前との値より取得
				stPosX = stPosX + CSng(TimPo(i))
				carryOnDots = 0
				carryOffDots = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ444
	Public Sub Graph_E1Onten2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim xStart As Integer = ChartLeft
		Dim laneY As Single
		' Plots the point for g_ptx on EventGraph(5), with the lane chosen by goEvent column 4, in
		' the same way as Graph_G2Onten2.
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-1
			If goEvent(g_ptx, 4) = 0 Then
				If g_ptx = 0 Then EventGraph(5).DrawLogicLine(xStart, Ev1F, Color.Red, 5)
				laneY = Ev1F
			ElseIf goEvent(g_ptx, 4) = 1 Then
				If g_ptx = 0 Then EventGraph(5).DrawLogicLine(xStart, Ev1N, Color.Red, 5)
				laneY = Ev1N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				dotsPerHour = Col / (CmbTime.Text / 10)
			Else
				dotsPerHour = Col / CInt(CmbTime.Text / 10)
			End If
			
			EventGraph(5).DrawLogicLine(xStart + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * dotsPerHour), laneY, Color.Red, 5)
			
		Catch ex As Exception
		End Try
	End Sub
	
	''' <summary>
	''' Redraws all points before g_ptx on EventGraph(5) from goEvent column 4, with the same 5-step
	''' secOffset cycle.
	''' </summary>
	Public Sub Graph_E1Onten2_2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim i As Long
		Dim xStart As Integer = ChartLeft
		Dim secOffset As Short
		Dim laneY As Single
		Try
			'UP_Gageno処理へ
			For i = 0 To g_ptx - 1
				If secOffset = 55 Then
					secOffset = 0
				Else
					secOffset = secOffset + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.4-1
				If goEvent(i, 4) = 0 Then
					If i = 0 Then EventGraph(5).DrawLogicLine2(xStart, Ev1F, Color.Red, 5)
					laneY = Ev1F
				ElseIf goEvent(i, 4) = 1 Then
					If i = 0 Then EventGraph(5).DrawLogicLine2(xStart, Ev1N, Color.Red, 5)
					laneY = Ev1N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(5).DrawLogicLine2(xStart + ((gPVTime(i) + secOffset) / 60 / 60 * dotsPerHour), laneY, Color.Red, 5)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'Electronic1 [Sv-pv]分没　→　ｾﾝｻｰｱｯﾌﾟ無
	Public Sub Graph_E2Out()
		'  On 0:00 - On No.1 - On [ga] Off - On [Ga] Off
		Dim sGet() As String = {"0", "0"}
		' This row pass reads the on and off times from columns 12 and 13 into Ev2On and Ev2Off,
		' with the lane between Ev2N and Ev2F. The carry rules are unchanged.
		Dim offParts() As String = {"0", "0"}
		Dim onParts() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim onTime As Integer
		
		Dim offTime As Integer
		
		Dim carryOnDots As Double = 0 'チャートスタート時
		Dim carryOffDots As Double = 0
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		stPosX = ChartLeft
		Dim carryOn As Integer = 0
		Dim carryOff As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim dotsPerHour As Double '1時間で何ドット
		
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			For i = 0 To gValidRows - 1
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				If mainData(i, 12) = "-" Then
					onTime = maxTime
				Else
					onParts = Split(mainData(i, 12), ":")
					onTime = CInt(onParts(0)) * 60 
					onTime = CInt(onParts(1)) + onTime
				End If
				
				If mainData(i, 13) = "-" Then
					offTime = maxTime
				Else
					offParts = Split(mainData(i, 13), ":")
					offTime = CInt(offParts(0)) * 60
					offTime = CInt(offParts(1)) + offTime
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				
				If carryOn > 0 Then
					If carryOn <= tmingP Then
						carryOnDots = carryOn / 60 * dotsPerHour
						carryOn = 0
					ElseIf carryOn > tmingP Then
						carryOn = carryOn - tmingP
					Else
						carryOn = 0
					End If
				End If
				
				
				If carryOff > 0 Then
					If carryOff <= tmingP Then
						
						carryOffDots = carryOff / 60 * dotsPerHour
						carryOff = 0
					ElseIf carryOff > tmingP Then
						carryOff = carryOff - tmingP
					Else
						carryOff = 0
					End If
				End If
				
				If tmingP < onTime Then
					If onTime <= 5999 Then
						carryOn = onTime - tmingP
						onTime = maxTime
					Else
						
					End If
				End If
				
				If tmingP < offTime Then
					If offTime <= 5999 Then
						carryOff = offTime - tmingP
						offTime = maxTime
					Else
						
					End If
				End If
				
				Ev2On(i) = onTime / 60 * dotsPerHour
				Ev2Off(i) = offTime / 60 * dotsPerHour
				
				If preOnFlg = True Then
					If offTime > 0 Then
						If onTime > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If onTime > 0 Then
						If offTime > 5999 Then
						Else
						End If
					End If
				End If
				
				EventGraph(0).ChartOnPic(i, stPosX, Ev2On(i), Ev2Off(i), Ev2N, Ev2F, _
				CSng(TimPo(i)), carryOnDots, carryOffDots, preOnFlg, preOffFlg, dotsPerHour) 'Levelより2分前との値より取得
				stPosX = stPosX + CSng(TimPo(i))
				carryOnDots = 0
				carryOffDots = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ444
	Public Sub Graph_E2Onten2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim xStart As Integer = ChartLeft
		Dim laneY As Single
		' Plots the single live point on EventGraph(6), with the lane chosen by goEvent column 5.
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-2
			If goEvent(g_ptx, 5) = 0 Then
				If g_ptx = 0 Then EventGraph(6).DrawLogicLine(xStart, Ev2F, Color.Red, 6)
				laneY = Ev2F
			ElseIf goEvent(g_ptx, 5) = 1 Then
				If g_ptx = 0 Then EventGraph(6).DrawLogicLine(xStart, Ev2N, Color.Red, 6)
				laneY = Ev2N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				dotsPerHour = Col / (CmbTime.Text / 10)
			Else
				dotsPerHour = Col / CInt(CmbTime.Text / 10)
			End If
			
			EventGraph(6).DrawLogicLine(xStart + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * dotsPerHour), laneY, Color.Red, 6)
			
		Catch ex As Exception
		End Try
	End Sub
	
	''' <summary>
	''' Redraws every earlier point on EventGraph(6) from goEvent column 5.
	''' </summary>
	Public Sub Graph_E2Onten2_2()
		
		Dim dotsPerHour As Double '1時間で何ドット
		Dim i As Long
		Dim xStart As Integer = ChartLeft
		Dim secOffset As Short
		Dim laneY As Single
		Try
			For i = 0 To g_ptx - 1
				If secOffset = 55 Then
					secOffset = 0
				Else
					secOffset = secOffset + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-2
				If goEvent(i, 5) = 0 Then
					If i = 0 Then EventGraph(6).DrawLogicLine2(xStart, Ev2F, Color.Red, 6)
					laneY = Ev2F
				ElseIf goEvent(i, 5) = 1 Then
					If i = 0 Then EventGraph(6).DrawLogicLine2(xStart, Ev2N, Color.Red, 6)
					laneY = Ev2N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					dotsPerHour = Col / (CmbTime.Text / 10)
				Else
					dotsPerHour = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(6).DrawLogicLine2(xStart + ((gPVTime(i) + secOffset) / 60 / 60 * dotsPerHour), laneY, Color.Red, 6)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'--------  【画面描画処理】リサイズ処理  --------
	Private Sub Up_reScale()
		' Re-applies the current layout and CmbTime scale to the three upper graphs, passing 11
		' where the lower graphs get 5.
		Dim i As Integer
		For i = 0 To 2
			TempDataGraph(i).reInitial(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)
		Next
	End Sub
	
	''' <summary>
	''' Covers every lower graph from index 0 through ENDOCLASS, including EventGraph 4 to 6 used by
	''' the point methods above.
	''' </summary>
	Private Sub Low_reScale()
		Dim i As Integer
		For i = 0 To ENDOCLASS
			EventGraph(i).reInitial(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
		Next
	End Sub
	
	'--------章　画面のクリック---------
	
	Private Sub upPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upPic.Click
		' A click on the upper picture box redraws the whole chart.
		Graph_Reset()
	End Sub
	
	Public Sub Graph_Reset()
		
		' The graph objects are rebound to upPic and LowPic only when Startflg is 0. Otherwise the
		' existing objects are reused and only redrawn.
		If Startflg = 0 Then
			Dim i As Integer
			
			For i = 0 To 2
				TempDataGraph(i).initialize(upPic)
				TempDataGraph(i).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)
			Next
			
			For i = 0 To ENDOCLASS
				EventGraph(i).initialize(LowPic)
				EventGraph(i).initial_set(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
			Next
			
		End If
		ini_mid()
		Graph_ten()
		TxtSc_mid()
		
		'経過項目と多分項目 ｶﾚﾝﾄﾄｷの処理があるため順を考える
		Graph_VOut()
		Graph_ROut()
		
		Graph_G1Out()
		Graph_G2Out()
		
		Graph_E1Out()
		Graph_E2Out()
		
		'使用方法はｽﾃｯﾌﾟ2以降のみ描画
		If bSTS_StateFlag = True Then
			'P1
			Graph_ten2_2() '使用方法ｽﾃｯﾌﾟ2入力開始からには 固定時間表示
			Graph_ten3_2()
			
			'UPG処理
			
			Graph_VOnten2_2()
			Graph_ROnten2_2() '使用法ｽﾃｯﾌﾟ2入力開始から 回転数変更値表示
			
			Graph_G1Onten2_2() 'ガス検出能動ステータス表示
			Graph_G2Onten2_2()
			Graph_E1Onten2_2()
			Graph_E2Onten2_2()
			
		Else
			' When bSTS_StateFlag is not set, no state points are drawn and Ini_label_txt runs
			' instead.
			Ini_label_txt()
		End If
		' Focus moves to TextBox1 after every reset, so the combo box does not keep the keyboard.
		cmbBoxNoFoucus()
	End Sub
	
	Public Sub cmbBoxNoFoucus()
		TextBox1.Select() '画面の中央をｸﾘｯｸ
	End Sub
	
	Private Sub FmChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
		cmbBoxNoFoucus()
	End Sub
	
	''' <summary>
	''' Each repaint of upPic runs TxtSc_mid again.
	''' </summary>
	Private Sub UpPic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles upPic.Paint
		TxtSc_mid()
	End Sub
	
	Private Sub CmbTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTime.SelectedIndexChanged
		' Clearing ActiveControl takes focus off CmbTime once a scale is chosen. The new scale
		' appears only on the next Graph_Reset, because this handler redraws nothing.
		Me.ActiveControl = Nothing '20110121
	End Sub
	
	''' <summary>
	''' A click on the lower picture box also redraws the whole chart.
	''' </summary>
	Private Sub LowPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowPic.Click
		Graph_Reset()
	End Sub
	
	''' <summary>
	''' The same focus clearing runs when the combo box's context menu changes.
	''' </summary>
	Private Sub CmbTime_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTime.ContextMenuChanged
		Me.ActiveControl = Nothing '20110121
	End Sub
End Class
