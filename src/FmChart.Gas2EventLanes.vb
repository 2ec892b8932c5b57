Partial Public Class FmChart
	Inherits System.Windows.Forms.Form
	
	'==者に
	'-----------
	
	'---------------【全体処理設定】---------------------
	'***************経過グラフ***************************
	'各イベントべつの時刻
	
	''' <summary>
	''' Each row's time is "h:m" text, so "1:30" gives 90. A "-" in the On or Off column becomes
	''' maxTime (6000), which is past the largest real value, 99:59 = 5999; the 5999 checks below
	''' tell the two apart.
	''' </summary>
	Public Sub Graph_G2Out()
		Dim sGet() As String = {"0", "0"}
		Dim sAes() As String = {"0", "0"}
		Dim sAec() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim iTmingS2 As Integer
		
		Dim iTmingG2 As Integer
		
		Dim timingP4ns As Double = 0 'チャートスタート時
		Dim timingG4ns As Double = 0
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		stPosX = ChartLeft
		Dim PVcount4ns As Integer = 0
		Dim Gcount4ns As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim time4m As Double '4分で何ドット
		
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			' Any failed conversion or index in a row (a non-numeric field, an Ev or Gs2 array
			' shorter than gValidRows) jumps to the empty Catch, so later rows are left undrawn
			' and no error is shown.
			For i = 0 To gValidRows - 1
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				If mainData(i, 8) = "-" Then
					iTmingS2 = maxTime
				Else
					sAec = Split(mainData(i, 8), ":")
					iTmingS2 = CInt(sAec(0)) * 60 
					iTmingS2 = CInt(sAec(1)) + iTmingS2
				End If
				
				If mainData(i, 9) = "-" Then
					iTmingG2 = maxTime
				Else
					sAes = Split(mainData(i, 9), ":")
					iTmingG2 = CInt(sAes(0)) * 60
					iTmingG2 = CInt(sAes(1)) + iTmingG2
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					' Scales 5, 2 and 1 need real division: CInt(5 / 10) is 0, and 66 / 0 would
					' give Infinity. Scale "5" gives 132. Other scales round the quotient first,
					' so "30" gives 66 / 3 = 22. Non-numeric text throws here.
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				' Consume a carry from an earlier row before this row can set a new one. The carry
				' shrinks by each row's tmingP until it fits, then becomes a dot offset for one
				' row. Example: a carry of 15 with rows of 10 leaves 5, then the next row gets 5 /
				' 60 * time4m.
				If PVcount4ns > 0 Then
					If PVcount4ns <= tmingP Then
						timingP4ns = PVcount4ns / 60 * time4m
						PVcount4ns = 0
					ElseIf PVcount4ns > tmingP Then
						PVcount4ns = PVcount4ns - tmingP
					Else
						PVcount4ns = 0
					End If
				End If
				
				If Gcount4ns > 0 Then
					If Gcount4ns <= tmingP Then
						
						timingG4ns = Gcount4ns / 60 * time4m
						Gcount4ns = 0
					ElseIf Gcount4ns > tmingP Then
						Gcount4ns = Gcount4ns - tmingP
					Else
						Gcount4ns = 0
					End If
				End If
				
				' An On time beyond this row's tmingP is not drawn in this row. The remaining
				' minutes carry forward and the edge is pushed to maxTime. Example: tmingP 10 and
				' On at 0:25 carry 15.
				If tmingP < iTmingS2 Then
					If iTmingS2 <= 5999 Then
						PVcount4ns = iTmingS2 - tmingP
						iTmingS2 = maxTime
					Else
						
					End If
				End If
				
				If tmingP < iTmingG2 Then
					If iTmingG2 <= 5999 Then
						Gcount4ns = iTmingG2 - tmingP
						iTmingG2 = maxTime
					Else
						
					End If
				End If
				
				' Minutes / 60 * time4m gives dots. The 6000 sentinel lands past the row, so no
				' edge shows.
				Gs2On(i) = iTmingS2 / 60 * time4m
				Gs2Off(i) = iTmingG2 / 60 * time4m
				
				If preOnFlg = True Then
					If iTmingG2 > 0 Then
						If iTmingS2 > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If iTmingS2 > 0 Then
						If iTmingG2 > 5999 Then
						Else
						End If
					End If
				End If
				
				' All On/Off bars go through EventGraph(0). Each event has its own lane: 111-125
				' here, 141-155 for E1 and 171-185 for E2.
				EventGraph(0).ChartOnPic(i, stPosX, Gs2On(i), Gs2Off(i), Gs2N, Gs2F, _
				CSng(TimPo(i)), timingP4ns, timingG4ns, preOnFlg, preOffFlg, time4m) 'Levelより2分前との値より取得
				' Rows sit side by side from x = 30, each TimPo(i) wide. The offsets are cleared
				' so a carried edge affects one row only.
				stPosX = stPosX + CSng(TimPo(i))
				timingP4ns = 0
				timingG4ns = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ44
	Public Sub Graph_G2Onten2()
		
		Dim time4m As Double '4分で何ドット
		Dim us As Integer = ChartLeft
		Dim stposy4 As Single
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.４
			If goEvent(g_ptx, 3) = 0 Then
				' With g_ptx = 0 an extra point is drawn at the chart's left edge, x = us = 30.
				If g_ptx = 0 Then EventGraph(4).DrawLogicLine(us, Gs2F, Color.Red, 4)
				stposy4 = Gs2F
			ElseIf goEvent(g_ptx, 3) = 1 Then
				If g_ptx = 0 Then EventGraph(4).DrawLogicLine(us, Gs2N, Color.Red, 4)
				stposy4 = Gs2N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				time4m = Col / (CmbTime.Text / 10)
			Else
				time4m = Col / CInt(CmbTime.Text / 10)
			End If
			
			' Time plus CountEv is divided by 3600 and then scaled by time4m.
			EventGraph(4).DrawLogicLine(us + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * time4m), stposy4, Color.Red, 4)
			
		Catch ex As Exception
		End Try
	End Sub
	
	Public Sub Graph_G2Onten2_2()
		
		Dim time4m As Double '4分で何ドット
		Dim i As Long
		Dim us As Integer = ChartLeft
		Dim itenm As Short
		Dim stposy4 As Single
		Try
			For i = 0 To g_ptx - 1
				' itenm runs 5, 10, …, 55, 0, 5, …, so point i is shifted by 0 to 55 before
				' scaling. Point 0 gets 5 and point 11 gets 0.
				If itenm = 55 Then
					itenm = 0
				Else
					itenm = itenm + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.４
				If goEvent(i, 3) = 0 Then
					' Any goEvent value other than 0 or 1 keeps the lane y from the previous
					' point.
					If i = 0 Then EventGraph(4).DrawLogicLine2(us, Gs2F, Color.Red, 4)
					stposy4 = Gs2F
				ElseIf goEvent(i, 3) = 1 Then
					If i = 0 Then EventGraph(4).DrawLogicLine2(us, Gs2N, Color.Red, 4)
					stposy4 = Gs2N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(4).DrawLogicLine2(us + ((gPVTime(i) + itenm) / 60 / 60 * time4m), stposy4, Color.Red, 4)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'Electronic0 [Sv-pv]分没　→　ｾﾝｻｰｱｯﾌﾟ有→　
	Public Sub Graph_E1Out()
		Dim sGet() As String = {"0", "0"}
		Dim sAes() As String = {"0", "0"}
		Dim sAec() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim iTmingS2 As Integer
		
		Dim iTmingG2 As Integer
		
		Dim timingP4ns As Double = 0 'チャートスタート時
		Dim timingG4ns As Double = 0
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		stPosX = ChartLeft
		Dim PVcount4ns As Integer = 0
		Dim Gcount4ns As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim time4m As Double '4分で何ドット
		
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			For i = 0 To gValidRows - 1
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				If mainData(i, 10) = "-" Then
					iTmingS2 = maxTime
				Else
					sAec = Split(mainData(i, 10), ":")
					iTmingS2 = CInt(sAec(0)) * 60 
					iTmingS2 = CInt(sAec(1)) + iTmingS2
				End If
				
				If mainData(i, 11) = "-" Then
					iTmingG2 = maxTime
				Else
					sAes = Split(mainData(i, 11), ":")
					iTmingG2 = CInt(sAes(0)) * 60
					iTmingG2 = CInt(sAes(1)) + iTmingG2
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				
				If PVcount4ns > 0 Then
					If PVcount4ns <= tmingP Then
						timingP4ns = PVcount4ns / 60 * time4m
						PVcount4ns = 0
					ElseIf PVcount4ns > tmingP Then
						PVcount4ns = PVcount4ns - tmingP
					Else
						PVcount4ns = 0
					End If
				End If
				
				
				If Gcount4ns > 0 Then
					If Gcount4ns <= tmingP Then
						
						timingG4ns = Gcount4ns / 60 * time4m
						Gcount4ns = 0
					ElseIf Gcount4ns > tmingP Then
						Gcount4ns = Gcount4ns - tmingP
					Else
						Gcount4ns = 0
					End If
				End If
				
				
				If tmingP < iTmingS2 Then
					If iTmingS2 <= 5999 Then
						PVcount4ns = iTmingS2 - tmingP
						iTmingS2 = maxTime
					Else
						
					End If
				End If
				
				If tmingP < iTmingG2  Then
					If iTmingG2 <= 5999 Then
						Gcount4ns = iTmingG2 - tmingP
						iTmingG2 = maxTime
					Else
						
					End If
				End If
				
				Ev1On(i) = iTmingS2 / 60 * time4m
				Ev1Off(i) = iTmingG2 / 60 * time4m
				
				If preOnFlg = True Then
					If iTmingG2 > 0 Then
						If iTmingS2 > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If iTmingS2 > 0 Then
						If iTmingG2 > 5999 Then
						Else
						End If
					End If
				End If
				
				EventGraph(0).ChartOnPic(i, stPosX, Ev1On(i), Ev1Off(i), Ev1N, Ev1F, _
				CSng(TimPo(i)), timingP4ns, timingG4ns, preOnFlg, preOffFlg, time4m) 'Levelより2分前との値より取得
				stPosX = stPosX + CSng(TimPo(i))
				timingP4ns = 0
				timingG4ns = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ444
	Public Sub Graph_E1Onten2()
		
		Dim time4m As Double '4分で何ドット
		Dim us As Integer = ChartLeft
		Dim stposy4 As Single
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-1
			If goEvent(g_ptx, 4) = 0 Then
				If g_ptx = 0 Then EventGraph(5).DrawLogicLine(us, Ev1F, Color.Red, 5)
				stposy4 = Ev1F
			ElseIf goEvent(g_ptx, 4) = 1 Then
				If g_ptx = 0 Then EventGraph(5).DrawLogicLine(us, Ev1N, Color.Red, 5)
				stposy4 = Ev1N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				time4m = Col / (CmbTime.Text / 10)
			Else
				time4m = Col / CInt(CmbTime.Text / 10)
			End If
			
			EventGraph(5).DrawLogicLine(us + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * time4m), stposy4, Color.Red, 5)
			
		Catch ex As Exception
		End Try
	End Sub
	
	Public Sub Graph_E1Onten2_2()
		
		Dim time4m As Double '4分で何ドット
		Dim i As Long
		Dim us As Integer = ChartLeft
		Dim itenm As Short
		Dim stposy4 As Single
		Try
			'UP_Gageno処理へ
			For i = 0 To g_ptx - 1
				If itenm = 55 Then
					itenm = 0
				Else
					itenm = itenm + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.4-1
				If goEvent(i, 4) = 0 Then
					If i = 0 Then EventGraph(5).DrawLogicLine2(us, Ev1F, Color.Red, 5)
					stposy4 = Ev1F
				ElseIf goEvent(i, 4) = 1 Then
					If i = 0 Then EventGraph(5).DrawLogicLine2(us, Ev1N, Color.Red, 5)
					stposy4 = Ev1N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(5).DrawLogicLine2(us + ((gPVTime(i) + itenm) / 60 / 60 * time4m), stposy4, Color.Red, 5)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'Electronic1 [Sv-pv]分没　→　ｾﾝｻｰｱｯﾌﾟ無
	Public Sub Graph_E2Out()
		'  On 0:00 - On No.1 - On [ga] Off - On [Ga] Off
		Dim sGet() As String = {"0", "0"}
		Dim sAes() As String = {"0", "0"}
		Dim sAec() As String = {"0", "0"}
		Dim tmingP As Integer '位置
		Dim iTmingS2 As Integer
		
		Dim iTmingG2 As Integer
		
		Dim timingP4ns As Double = 0 'チャートスタート時
		Dim timingG4ns As Double = 0
		Dim maxTime As Integer = 6000
		Dim preOnFlg As Boolean = False
		Dim preOffFlg As Boolean = False
		
		Dim stPosX As Double '描画位置スタート
		stPosX = ChartLeft
		Dim PVcount4ns As Integer = 0
		Dim Gcount4ns As Integer = 0
		
		'イベントｶﾚﾝﾄﾞﾗ取得
		Dim i As Integer
		Dim time4m As Double '4分で何ドット
		
		Try
			'調整値変更作成
			If mainData(0, 0) = "-" Then Exit Sub
			For i = 0 To gValidRows - 1
				sGet = Split(mainData(i, 1), ":")
				tmingP = CDbl(sGet(0)) * 60
				tmingP = CDbl(sGet(1)) + tmingP
				
				If mainData(i, 12) = "-" Then
					iTmingS2 = maxTime
				Else
					sAec = Split(mainData(i, 12), ":")
					iTmingS2 = CInt(sAec(0)) * 60 
					iTmingS2 = CInt(sAec(1)) + iTmingS2
				End If
				
				If mainData(i, 13) = "-" Then
					iTmingG2 = maxTime
				Else
					sAes = Split(mainData(i, 13), ":")
					iTmingG2 = CInt(sAes(0)) * 60
					iTmingG2 = CInt(sAes(1)) + iTmingG2
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				
				If PVcount4ns > 0 Then
					If PVcount4ns <= tmingP Then
						timingP4ns = PVcount4ns / 60 * time4m
						PVcount4ns = 0
					ElseIf PVcount4ns > tmingP Then
						PVcount4ns = PVcount4ns - tmingP
					Else
						PVcount4ns = 0
					End If
				End If
				
				
				If Gcount4ns > 0 Then
					If Gcount4ns <= tmingP Then
						
						timingG4ns = Gcount4ns / 60 * time4m
						Gcount4ns = 0
					ElseIf Gcount4ns > tmingP Then
						Gcount4ns = Gcount4ns - tmingP
					Else
						Gcount4ns = 0
					End If
				End If
				
				If tmingP < iTmingS2 Then
					If iTmingS2 <= 5999 Then
						PVcount4ns = iTmingS2 - tmingP
						iTmingS2 = maxTime
					Else
						
					End If
				End If
				
				If tmingP < iTmingG2 Then
					If iTmingG2 <= 5999 Then
						Gcount4ns = iTmingG2 - tmingP
						iTmingG2 = maxTime
					Else
						
					End If
				End If
				
				Ev2On(i) = iTmingS2 / 60 * time4m
				Ev2Off(i) = iTmingG2 / 60 * time4m
				
				If preOnFlg = True Then
					If iTmingG2 > 0 Then
						If iTmingS2 > 5999 Then
						Else
						End If
					End If
				End If
				
				If preOffFlg = True Then
					If iTmingS2 > 0 Then
						If iTmingG2 > 5999 Then
						Else
						End If
					End If
				End If
				
				EventGraph(0).ChartOnPic(i, stPosX, Ev2On(i), Ev2Off(i), Ev2N, Ev2F, _
				CSng(TimPo(i)), timingP4ns, timingG4ns, preOnFlg, preOffFlg, time4m) 'Levelより2分前との値より取得
				stPosX = stPosX + CSng(TimPo(i))
				timingP4ns = 0
				timingG4ns = 0
			Next i
		Catch ex As Exception
		End Try
	End Sub
	
	'使用法ステップ2入力→分割処理No.4
	'現在から見たｷｬﾗｸﾀｰ444
	Public Sub Graph_E2Onten2()
		
		Dim time4m As Double '4分で何ドット
		Dim us As Integer = ChartLeft
		Dim stposy4 As Single
		Try
			'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-2
			If goEvent(g_ptx, 5) = 0 Then
				If g_ptx = 0 Then EventGraph(6).DrawLogicLine(us, Ev2F, Color.Red, 6)
				stposy4 = Ev2F
			ElseIf goEvent(g_ptx, 5) = 1 Then
				If g_ptx = 0 Then EventGraph(6).DrawLogicLine(us, Ev2N, Color.Red, 6)
				stposy4 = Ev2N
			End If
			
			If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
				time4m = Col / (CmbTime.Text / 10)
			Else
				time4m = Col / CInt(CmbTime.Text / 10)
			End If
			
			EventGraph(6).DrawLogicLine(us + ((gPVTime(g_ptx) + CountEv) / 60 / 60 * time4m), stposy4, Color.Red, 6)
			
		Catch ex As Exception
		End Try
	End Sub
	
	Public Sub Graph_E2Onten2_2()
		
		Dim time4m As Double '4分で何ドット
		Dim i As Long
		Dim us As Integer = ChartLeft
		Dim itenm As Short
		Dim stposy4 As Single
		Try
			For i = 0 To g_ptx - 1
				If itenm = 55 Then
					itenm = 0
				Else
					itenm = itenm + 5
				End If
				'ｶﾚﾝﾄﾄｷのｺｲﾝNo.5-2
				If goEvent(i, 5) = 0 Then
					If i = 0 Then EventGraph(6).DrawLogicLine2(us, Ev2F, Color.Red, 6)
					stposy4 = Ev2F
				ElseIf goEvent(i, 5) = 1 Then
					If i = 0 Then EventGraph(6).DrawLogicLine2(us, Ev2N, Color.Red, 6)
					stposy4 = Ev2N
				End If
				
				If CmbTime.Text = "5" Or CmbTime.Text = "2" Or CmbTime.Text = "1" Then
					time4m = Col / (CmbTime.Text / 10)
				Else
					time4m = Col / CInt(CmbTime.Text / 10)
				End If
				
				EventGraph(6).DrawLogicLine2(us + ((gPVTime(i) + itenm) / 60 / 60 * time4m), stposy4, Color.Red, 6)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'--------  【画面描画処理】リサイズ処理  --------
	Private Sub Up_reScale()
		' These counts must match the TempDataGraph (0-2) and EventGraph (0-6) arrays, and the
		' loops in Graph_Reset.
		Dim i As Integer
		For i = 0 To 2
			TempDataGraph(i).reInitial(ChartLeft, ChartHeight, ChartRight, Col, totalh, 11, CmbTime.Text)
		Next
	End Sub
	
	Private Sub Low_reScale()
		Dim i As Integer
		For i = 0 To ENDOCLASS
			EventGraph(i).reInitial(ChartLeft, ChartHeight, ChartRight, Col, totalh, 5, CmbTime.Text)
		Next
	End Sub
	
	'--------章　画面のクリック---------
	
	Private Sub upPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upPic.Click
		Graph_Reset()
	End Sub
	
	''' <summary>
	''' Any click on either chart clears and redraws everything at the current CmbTime scale. A new
	''' scale pick alone does not redraw.
	''' </summary>
	Public Sub Graph_Reset()
		
		' The graphs are rebuilt on the picture boxes only when Startflg is 0. Otherwise they keep
		' their existing setup.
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
			Ini_label_txt()
		End If
		cmbBoxNoFoucus()
	End Sub
	
	Public Sub cmbBoxNoFoucus()
		' The focus is moved away so CmbTime does not keep it after a click on the chart or form.
		TextBox1.Select() '画面の中央をｸﾘｯｸ
	End Sub
	
	Private Sub FmChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
		cmbBoxNoFoucus()
	End Sub
	
	Private Sub UpPic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles upPic.Paint
		TxtSc_mid()
	End Sub
	
	Private Sub CmbTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTime.SelectedIndexChanged
		' Clearing ActiveControl takes the focus off CmbTime once a scale is picked.
		Me.ActiveControl = Nothing '20110121
	End Sub
	
	Private Sub LowPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowPic.Click
		Graph_Reset()
	End Sub
	
	Private Sub CmbTime_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTime.ContextMenuChanged
		Me.ActiveControl = Nothing '20110121
	End Sub
End Class
