' Parses each comma-separated reply line from the serial link and acts on it according to
' bComandFlag, the shared record of which command is waiting for an answer. A first pass handles
' the stop-confirmation case. While bSTS_StateFlag is set and no command is pending, that pass
' also turns status lines into chart labels, trend buffers and event bits, and it sends END when
' the run ends. A second pass dispatches ACK/NAK or data replies for the read, run, stop, end,
' write, temperature, AT, PAS and connection commands, updating menus, forms and timers and often
' setting the next flag. A last pass buffers status lines into gFileData and flushes them through
' GWrte_data while recording is on or when it stops.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO.FileSystem


Partial Public Class MDI_hostForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' pLineData is a shared field, so the split fields stay readable after this call. Index 0
	''' holds ACK, NAK, STX or other leading text, and index 1 holds the error number on NAK. Every
	''' branch reads fields by fixed position, so a line with fewer fields than a branch expects
	''' raises an index exception.
	''' </summary>
	Private Sub GetLineData(ByVal strLineData As String)
		'全体のシリアル受信ルーティン
		'受信データから制御文字を取り出し
		Dim i As Integer, j As Integer
		Dim Graph_lin As Long
		Dim Stepnum As Integer
		Dim RckDataStr As String
		' Static, so it survives between calls. It is set to 1 when this routine itself sends END
		' at the end of a run. The next stop-style acknowledgment then skips Stop_Write_STS once
		' and resets it to 0.
		Static strFlag As Integer = 0
		Dim pvtime As Date
		Dim Hour_st As Integer
		Dim Minits_st As Integer
		Dim Evt(5) As Integer
		Dim ColNo As Integer, RowNo As Integer, EvtNo As Integer
		Dim strCmd As String

		pLineData = Split(strLineData, ",")

		'******************************************************
		'リピートドメインミスマッチエラーの暫定対応
		'受信エラー2の場合で操作が終了ボタン後の場合
		'該当するModbusアドレスを取得して表示更新を行う
		'***************************************************************
		If bComandFlag = eCmandFlag.bEND_STOP_flag Then	'リピートドメインミスマッチエラーの暫定対応
			' While the stop confirmation is awaited, the status block below is skipped. ACK
			' clears the flag to bNone_flag, so none of the second dispatch branches run for this
			' line.
			If pLineData(0) = "ACK" Then
				bComandFlag = eCmandFlag.bNone_flag
				Ope_Rec_Stp()
				gChartLabText(8) = "ﾃﾞｰﾀ停止"
				gFormTime.pLabDisp(8).Text = gChartLabText(8)
			ElseIf pLineData(0) = "NAK" Then
				MessageBox.Show("受信エラーNo= " & pLineData(1) & "：", "受信エラー",
								 MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If

		'********************************************************
		'運転中は常にステータスデータを取得する フラグ処理
		'*********************************************************
		ElseIf bSTS_StateFlag Then
			' Status lines are decoded only when no other command reply is pending. A NAK here
			' stops both status polling and graphing.
			If bComandFlag = eCmandFlag.bNone_flag Then
				If pLineData(0) = "NAK" Then
					bSTS_StateFlag = False
					bGraphFlag = False	 '2016.07.21 
					MessageBox.Show("受信エラーNo= " & pLineData(1) & "：", "受信エラー",
											 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				ElseIf pLineData(0) = "ACK" Then
					bGraphFlag = True '2016.09.06
				Else
					'ステータスデータ取得処理
					Graph_lin = g_ptx
					' CInt rounds to even, so a field of 25.5 shows as 26℃ and 24.5 as 24℃. Field
					' 2 is also kept unrounded in gPVTemp.
					gChartLabText(4) = CInt(pLineData(1)) & "℃"
					gChartLabText(5) = CInt(pLineData(2)) & "℃"
					gPVTemp(Graph_lin) = pLineData(2)
					'グラフ表示データ蓄積バッファへ保存
					pvtime = Date.Parse(pLineData(4))
					' Seconds are dropped: a field 4 parsed as 1:30:45 gives 1*3600 + 30*60 =
					' 5400.
					gPVTime(Graph_lin) = (pvtime.Hour * 60 * 60) + (pvtime.Minute * 60)
					Hour_st = pvtime.Hour
					Minits_st = pvtime.Minute
					gChartLabText(0) = Hour_st.ToString("00") & "時間" & Minits_st.ToString("00") & "分"
					pvtime = Date.Parse(pLineData(3))
					gChartLabText(3) = pvtime.Hour.ToString("00") & "時間" & pvtime.Minute.ToString("00") & "分"
					Stepnum = CInt(pLineData(7))
					str_Step = Stepnum
					gChartLabText(2) = Stepnum.ToString("00")
					gChartLabText(6) = pLineData(5)
					' Field 8 is stored per step. The value 10 is displayed as A, and any other
					' value is shown as received.
					gPID_CLASS(Stepnum) = pLineData(8)
					If gPID_CLASS(Stepnum) = "10" Then
						gChartLabText(7) = "A"
					Else
						gChartLabText(7) = pLineData(8)
					End If
					RckDataStr = pLineData(6)
					' Only the first two characters of field 6 are shown; a field shorter than two
					' characters makes Substring throw.
					gChartLabText(1) = RckDataStr.Substring(0, 2)
					RckDataStr = pLineData(11)
					' Field 11 feeds both the Pa label, rounded by CInt, and the vacuum graph
					' buffer as a Single.
					gChartLabText(11) = CStr(CInt(RckDataStr)) & "Pa"
					gGraphYVaccum(Graph_lin) = CSng(RckDataStr)
					'*****************************************************************************
					'動作 ビットデータを表示データへ
					'*****************************************************************************
					i = CInt(pLineData(9))
					' i And mask is nonzero when that bit is set, which VB treats as True. For
					' example, a field 9 of 6 sets both AT中 and SS待.
					If i And 2 Then
						gChartLabText(9) = "AT中"
					Else
						gChartLabText(9) = ""
					End If
					If i And 4 Then
						gChartLabText(10) = "SS待"
					Else
						gChartLabText(10) = ""
					End If
					' 2016.07.19
					If i And 16 Then
						gChartLabText(8) = "ｵｰﾊﾞｰﾃﾝﾌﾟ"
					Else
					End If
					' Bit 32 is tested after bit 16, so when both are set the label ends as 熱電対断線.
					' Neither bit clears label 8 here; the check further down decides its other
					' text.
					If i And 32 Then
						gChartLabText(8) = "熱電対断線"
					Else
					End If
					' A status word of 0 is taken as the end of the run. The flag set here is
					' overwritten with bEND_flag in the END block below.
					If i = 0 Then
						bSTS_END_EnFlag = True
						bComandFlag = eCmandFlag.bSTOP_flag
					End If

					'**************************************
					'イベント データの取得とデータ表示
					'**************************************
					i = CInt(pLineData(10))
					' The low six bits of field 10 map to Evt(0) through Evt(5). For example, 5
					' (binary 101) gives Evt(0)=1 and Evt(2)=1, with the rest 0.
					If i And 1 Then
						Evt(0) = 1
					Else
						Evt(0) = 0
					End If
					If i And 2 Then
						Evt(1) = 1
					Else
						Evt(1) = 0
					End If
					If i And 4 Then
						Evt(2) = 1
					Else
						Evt(2) = 0
					End If
					If i And 8 Then
						Evt(3) = 1
					Else
						Evt(3) = 0
					End If
					If i And 16 Then
						Evt(4) = 1
					Else
						Evt(4) = 0
					End If
					If i And 32 Then
						Evt(5) = 1
					Else
						Evt(5) = 0
					End If
					'*********************************************
					'2018/09/16 追加　真空上昇警報または熱電対断線を0の時表示してしまう
					'*********************************************
					If gChartLabText(8) = "ｵｰﾊﾞｰﾃﾝﾌﾟ" Or gChartLabText(8) = "熱電対断線" Then
					Else
						' Any text other than the two alarm texts becomes ﾃﾞｰﾀ取得中, so an alarm
						' text stays in place until something else replaces it.
						gChartLabText(8) = "ﾃﾞｰﾀ取得中"
					End If
					'Grafュピクチャーのクリア
					'まだデーターの無いステータス受信時
					If bGraphFlag Then
						' bGraphFlag is set by an ACK or by a new timestamp on the previous line.
						' It triggers a chart reset and copies RecordFlg into gbTriger, which
						' drives the file buffering at the end of this routine.
						gFormTime.chartDispInit()      '2016.07.01

						'Seg単位のトレンド表示データの初期値変更
						If RecordFlg Then
							gbTriger = True
						Else
							gbTriger = False
						End If

					End If
					' At buffer slot 0 the display labels are recoloured and titled. Any exception
					' from the form controls is swallowed, so decoding continues.
					If Graph_lin = 0 Then
						With gFormTime
							Try
								For j = 0 To 11
									.pLabDisp(j).BackColor = Color.LightPink
									If j < 9 Then .txtLabDisp(j).BackColor = Color.LightPink
								Next
								.txtLabDisp(0).Text = "運転時間"
								.txtLabDisp(1).Text = "パターン"
								.txtLabDisp(2).Text = "Seg"
								.txtLabDisp(3).Text = "Seg時間"
								.txtLabDisp(4).Text = "SP"
								.txtLabDisp(5).Text = "PV"
								.txtLabDisp(6).Text = "SS値"
								.txtLabDisp(7).Text = "PID"
								.txtLabDisp(8).Text = "真空値"
							Catch ex As Exception
							End Try
						End With
					End If
					' Because seconds are dropped, two readings within the same minute compare
					' equal and leave bGraphFlag unchanged. A new minute raises it.
					If Not (befTim = gPVTime(Graph_lin)) Then bGraphFlag = True
					For EvtNo = 0 To 5
						goEvent(Graph_lin, EvtNo) = Evt(EvtNo)
					Next
					' befTim holds this line's time for the comparison made on the next status
					' line.
					befTim = gPVTime(Graph_lin)
					Call GraphUpdate()
					' On end of run, polling and graphing stop, strFlag becomes 1, and END is sent
					' framed as STX, text, ETX, CR LF. bComandFlag becomes bEND_flag. Because the
					' dispatch below runs in this same call, this status line, which does not
					' start with NAK, immediately takes the bEND_flag success path.
					If bSTS_END_EnFlag Then
						bSTS_END_EnFlag = False
						gFormTime.ToolStatusRun.BackColor = SystemColors.Control
						gFormTime.ToolStatusRun.Text = "運転終了!!"
						bGraphFlag = False
						bSTS_StateFlag = False
						strFlag = 1
						bComandFlag = eCmandFlag.bEND_flag
						strCmd = "END"
						strCmd = Chr(cSTX) & strCmd & Chr(cETX) & vbCrLf
						MsPort.Write(strCmd)
						FiFlg = False
					End If
				End If

			End If
		End If

		' Pattern read. SCo counts replies: reply 0 carries the pattern name, and each later reply
		' carries one table row, with the row number in field 1 and the column values from field 2
		' onward.
		If bComandFlag = eCmandFlag.bRDP_flag Then
			If SCo = 0 Then
				RckDataStr = pLineData(1)
				cFormChild1.txtPattern.Text = RckDataStr
			Else
				' Int truncates before CInt, so a row field of 3.7 gives row 3.
				RowNo = CInt(Int(pLineData(1)))
				For ColNo = 0 To cFormChild1.pbCols - 1
					RckDataStr = pLineData(ColNo + 2)
					If ColNo = 0 Then
						i = CInt(RckDataStr)
						' A 0 in the first column marks the end of the stored rows. Reading stops
						' and the pattern form is shown, and the routine returns before the
						' progress bar, the counters and the next request below.
						If i = 0 Then
							bComandFlag = eCmandFlag.bNone_flag
							cFormChild1.Text = "パターン " & PROG_NO
							gPattNo = PROG_NO
							cFormChild1.Show()
							mainData(gSrcRow, 0) = "-"
							' SCo of 1 means the end marker came in the first row reply, before
							' any row was stored.
							If SCo = 1 Then
								graph_False()
								USFlg = False
							Else
								Mov_graph_True()
							End If
							Progres_reset()
							File_True()
							Return
						End If
						' The table grows by one row when the next source row is past the last
						' existing one.
						If gSrcRow > gTablRows - 1 Then
							InsertRowLast()
						End If
						RckDataStr = i.ToString()
					End If
					' On column 16 of the SegMax row the form is shown and the progress bar reset,
					' but reading continues.
					If RowNo = SegMax And ColNo = 16 Then
						cFormChild1.Text = "パターン " & PROG_NO
						gPattNo = PROG_NO
						cFormChild1.Show()
						Progres_reset()
						Mov_graph_True()
					End If
					' Each value is formatted by the child form, then copied into GlobalData,
					' mainData and the grid cell, in that order.
					GlobalData(RowNo, ColNo) = cFormChild1.Chg_ValueFormat(RckDataStr, ColNo)
					mainData(RowNo, ColNo) = GlobalData(RowNo, ColNo)
					With cFormChild1.SettingTBL
						.Rows(RowNo).Cells(ColNo).Value = mainData(RowNo, ColNo)
					End With
				Next
			End If
			' After the name reply only File_false runs. Row replies advance gSrcRow, which
			' numbers the next request.
			If SCo > 0 Then
				cFormChild1.settingTable_row_update(RowNo)
				gSrcRow += 1
				gValidRows = gSrcRow
			Else
				File_false()
			End If
			ToolStripProgressBar1.Value = SCo
			SCo += 1
			' The next row request uses a zero-padded row number: after row 4, gSrcRow is 5 and
			' the text is RDP,<PROG_NO>,05. Reading stops once gSrcRow reaches 100.
			If gSrcRow < 100 Then
				strCmd = "RDP," & PROG_NO & "," & gSrcRow.ToString("00")
				strCmd = Chr(cSTX) & strCmd & Chr(cETX) & vbCrLf
				MsPort.Write(strCmd)
			Else
				Progres_reset()
				File_True()
			End If
		ElseIf bComandFlag = eCmandFlag.bRUN_flag Then
			If pLineData(0) = "NAK" Then
				' Error 3 means the unit is already running, per the message, so the UI is
				' switched exactly as on ACK.
				If pLineData(1) = 3 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "すでに本体側で運転モードに移行済みです。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					With gFormTime
						.ToolStatusRun.Text = "運転中"
						.ToolStatusRun.BackColor = Color.LightPink
						.運転中操作ToolSMenuItem.Visible = True
					End With
					データ読込ToolStripMenuItem.Enabled = False
					データ書込みToolStripMenuItem.Enabled = False
					NewForm_False()
					gFormTime.GRSet()
					CForm_ReadOnly_True()
					Unten_Start_False()
					Unten_Stop_True()
					Hensyuu_Disp_False()
					graph_False()
					Child_False()
					WaitTimer.Enabled = True
				Else
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			ElseIf pLineData(0) = "ACK" Then
				With gFormTime
					.ToolStatusRun.Text = "運転中"
					.ToolStatusRun.BackColor = Color.LightPink
					.運転中操作ToolSMenuItem.Visible = True
				End With
				データ読込ToolStripMenuItem.Enabled = False
				データ書込みToolStripMenuItem.Enabled = False
				NewForm_False()
				gFormTime.GRSet()
				CForm_ReadOnly_True()
				Unten_Start_False()
				Unten_Stop_True()
				Hensyuu_Disp_False()
				graph_False()
				Child_False()
				WaitTimer.Enabled = True
			End If
		ElseIf bComandFlag = eCmandFlag.bSTOP_flag Then
			' The flag is cleared before the reply is examined, so any reply, including an
			' unhandled NAK number, ends the stop command.
			bComandFlag = eCmandFlag.bNone_flag
			If pLineData(0) = "NAK" Then
				' Error 4 (already on standby) restores the idle UI the same way as ACK.
				If pLineData(1) = 4 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "すでに本体側でスタンバイモードに移行済みです。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					ControlBox = True
					gFormTime.ControlBox = True
					cFormChild1.ControlBox = True
					With gFormTime
						.ToolStatusRun.Text = "運転停止"
						.ToolStatusRun.BackColor = SystemColors.Control
						.運転中操作ToolSMenuItem.Visible = False
					End With
					Unten_STart_True()
					Unten_Stop_False()
					Hensyuu_Disp_True()
					If strFlag = 0 Then
						Stop_Write_STS()
					Else
						strFlag = 0
					End If
					Child_True()
					Timer4.Enabled = False
					RecordFlg = False
					gbTriger = False
					データ読込ToolStripMenuItem.Enabled = True
					データ書込みToolStripMenuItem.Enabled = True
					ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
					NewForm_True()
					CForm_ReadOnly_False()
					gChartLabText(8) = "ﾃﾞｰﾀ停止"
					gFormTime.pLabDisp(8).Text = gChartLabText(8)
				ElseIf pLineData(1) = 1 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Child_True()
					ControlBox = True
					gFormTime.ControlBox = True
					cFormChild1.ControlBox = True
				End If
			ElseIf pLineData(0) = "ACK" Then
				ControlBox = True
				gFormTime.ControlBox = True
				cFormChild1.ControlBox = True
				' strFlag of 1 means END was sent from the status stream. In that case the 運転終了!!
				' text is kept and Stop_Write_STS is skipped once, after which strFlag returns to
				' 0.
				If strFlag = 0 Then
					With gFormTime
						.ToolStatusRun.Text = "運転停止"
						.ToolStatusRun.BackColor = SystemColors.Control
						.運転中操作ToolSMenuItem.Visible = False
					End With
				End If
				Unten_STart_True()
				Unten_Stop_False()
				Hensyuu_Disp_True()
				If strFlag = 0 Then
					Stop_Write_STS()
				Else
					strFlag = 0
				End If
				Child_True()
				Timer4.Enabled = False
				RecordFlg = False
				gbTriger = False
				データ読込ToolStripMenuItem.Enabled = True
				データ書込みToolStripMenuItem.Enabled = True
				ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
				NewForm_True()
				CForm_ReadOnly_False()
				gChartLabText(8) = "ﾃﾞｰﾀ停止"
				gFormTime.pLabDisp(8).Text = gChartLabText(8)
				FiFlg = False
			End If
		ElseIf bComandFlag = eCmandFlag.bEND_flag Then
			bComandFlag = eCmandFlag.bNone_flag
			If pLineData(0) = "NAK" Then
				MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
								 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Child_True()
			Else
				ControlBox = True
				gFormTime.ControlBox = True
				cFormChild1.ControlBox = True
				' A successful END hands over to bSTOP_flag, so the next reply is handled by the
				' stop branch.
				bComandFlag = eCmandFlag.bSTOP_flag
				Ope_Rec_Stp()
				Child_True()
				RecordFlg = False
			End If
		ElseIf bComandFlag = eCmandFlag.bWrite_flag Then
			' On ACK, bWrite_flag is left set and WaitTimer is started. Any other reply aborts the
			' write and resets gwriteSeg and gSrcRow to 0.
			If pLineData(0) = "ACK" Then
				WaitTimer.Enabled = True
			Else
				gwriteSeg = 0
				gSrcRow = 0
				Progres_reset()
				File_True()
				If pLineData(1) = 6 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "本体側がプログラムモードのため書き込みできません。" & vbCrLf & "本体側を操作してスタンバイモードに移行してください。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				ElseIf pLineData(1) = 7 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "本体側が運転モードのため書き込みできません。" & vbCrLf & "本体側の運転が終わりスタンバイモードに移行してから書き込みしてください。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Else
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			End If
		ElseIf bComandFlag = eCmandFlag.bTMP_flag Then
			bComandFlag = eCmandFlag.bNone_flag
			' A temperature reply starts with the field STX. Field 1 is stored in Tempset, and
			' TempsetFlg chooses whether GForm or SGForm is called.
			If pLineData(0) = "STX" Then
				Tempset = CInt(pLineData(1))
				If TempsetFlg = 1 Then
					GForm()
					If USFlg Then Unten_STart_True()
				ElseIf TempsetFlg = 2 Then
					SGForm()
				End If
			Else
				MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
								 MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
		ElseIf bComandFlag = eCmandFlag.bATQ_flag Then
			bComandFlag = eCmandFlag.bNone_flag
			' ATQ and ATS differ only in the lamp state set on ACK; their NAK handling repeats the
			' stop branch for errors 4 and 1.
			If pLineData(0) = "ACK" Then
				bAT_Lamp = False
				gFormTime.Chg_AT_Lamp()
			Else
				If pLineData(1) = 4 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "すでに本体側でスタンバイモードに移行済みです。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					ControlBox = True
					gFormTime.ControlBox = True
					cFormChild1.ControlBox = True
					With gFormTime
						.ToolStatusRun.Text = "運転停止"
						.ToolStatusRun.BackColor = SystemColors.Control
						.運転中操作ToolSMenuItem.Visible = False
					End With
					Unten_STart_True()
					Unten_Stop_False()
					Hensyuu_Disp_True()
					If strFlag = 0 Then
						Stop_Write_STS()
					Else
						strFlag = 0
					End If
					Child_True()
					Timer4.Enabled = False
					RecordFlg = False
					gbTriger = False
					データ読込ToolStripMenuItem.Enabled = True
					データ書込みToolStripMenuItem.Enabled = True
					ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
					NewForm_True()
					CForm_ReadOnly_False()
					gChartLabText(8) = "ﾃﾞｰﾀ停止"
					gFormTime.pLabDisp(8).Text = gChartLabText(8)
				ElseIf pLineData(1) = 1 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Child_True()
				End If
			End If
		ElseIf bComandFlag = eCmandFlag.bATS_flag Then
			bComandFlag = eCmandFlag.bNone_flag
			If pLineData(0) = "ACK" Then
				bAT_Lamp = True
				gFormTime.Chg_AT_Lamp()
			Else
				If pLineData(1) = 4 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "すでに本体側でスタンバイモードに移行済みです。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					ControlBox = True
					gFormTime.ControlBox = True
					cFormChild1.ControlBox = True
					With gFormTime
						.ToolStatusRun.Text = "運転停止"
						.ToolStatusRun.BackColor = SystemColors.Control
						.運転中操作ToolSMenuItem.Visible = False
					End With
					Unten_STart_True()
					Unten_Stop_False()
					Hensyuu_Disp_True()
					If strFlag = 0 Then
						Stop_Write_STS()
					Else
						strFlag = 0
					End If
					Child_True()
					Timer4.Enabled = False
					RecordFlg = False
					gbTriger = False
					データ読込ToolStripMenuItem.Enabled = True
					データ書込みToolStripMenuItem.Enabled = True
					ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
					NewForm_True()
					CForm_ReadOnly_False()
					gChartLabText(8) = "ﾃﾞｰﾀ停止"
					gFormTime.pLabDisp(8).Text = gChartLabText(8)
				ElseIf pLineData(1) = 1 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Child_True()
				End If
			End If
		ElseIf bComandFlag = eCmandFlag.bPAS_flag Then
			bComandFlag = eCmandFlag.bNone_flag
			' ACK needs no action here; clearing the flag above is all that is required.
			If pLineData(0) = "ACK" Then
			Else
				If pLineData(1) = 4 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1) & vbCrLf & "すでに本体側でスタンバイモードに移行済みです。", "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					ControlBox = True
					gFormTime.ControlBox = True
					cFormChild1.ControlBox = True
					With gFormTime
						.ToolStatusRun.Text = "運転停止"
						.ToolStatusRun.BackColor = SystemColors.Control
						.運転中操作ToolSMenuItem.Visible = False
					End With
					Unten_STart_True()
					Unten_Stop_False()
					Hensyuu_Disp_True()
					If strFlag = 0 Then
						Stop_Write_STS()
					Else
						strFlag = 0
					End If
					Child_True()
					Timer4.Enabled = False
					RecordFlg = False
					gbTriger = False
					データ読込ToolStripMenuItem.Enabled = True
					データ書込みToolStripMenuItem.Enabled = True
					ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
					NewForm_True()
					CForm_ReadOnly_False()
					gChartLabText(8) = "ﾃﾞｰﾀ停止"
					gFormTime.pLabDisp(8).Text = gChartLabText(8)
				ElseIf pLineData(1) = 1 Then
					MessageBox.Show("受信エラーNo= " & pLineData(1), "受信エラー",
									 MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Child_True()
				End If
			End If
		ElseIf bComandFlag = eCmandFlag.bCOM_En_flag Then
			' bCOM_Enable_flag is set first and is kept on NAK. On ACK the flag is cleared, and
			' pTaskNo, the operation that requested the connection, selects the next step and, for
			' read, write, run and temperature, the next command flag.
			bComandFlag = eCmandFlag.bCOM_Enable_flag
			If pLineData(0) = "ACK" Then
				bComandFlag = eCmandFlag.bNone_flag
				Timer1.Enabled = False
				Select Case pTaskNo
					Case etaskNo.eTaskComEnable
						pTaskNo = etaskNo.eTaskNon
						tysFlag = 0
						MsPort_name_File(decN)
						Conect_str()
						pComOn = True
						Timer2.Enabled = False
						OnCheckTimer.Enabled = False
						pChekCnt = 1
						bPowerOn = False
						Tuusin_setuzoku()
					Case etaskNo.eTaskRead
						pTaskNo = etaskNo.eTaskNon
						OnCheckTimer.Enabled = False
						pChekCnt = 1
						bComandFlag = eCmandFlag.bRDP_flag
						' bComandFlag is set before PinForm is shown, so it is already in place
						' for the reply that follows.
						My.Forms.PinForm.ShowDialog(Me)
						Tuusin_setuzoku()
						Mov_graph_True()
					Case etaskNo.eTaskWrite
						pTaskNo = etaskNo.eTaskNon
						OnCheckTimer.Enabled = False
						pChekCnt = 1
						bComandFlag = eCmandFlag.bWrite_flag
						My.Forms.PinForm.ShowDialog(Me)
						Tuusin_setuzoku()
					Case etaskNo.eTaskRun
						pTaskNo = etaskNo.eTaskNon
						OnCheckTimer.Enabled = False
						pChekCnt = 1
						bComandFlag = eCmandFlag.bRUN_flag
						' Segment graph children are closed and gFormSegment is cleared before the
						' run data is reset and the run command is sent.
						For Each frm As Form In MdiChildren
							If frm.Name = "FmSegGraph" Then frm.Close()
						Next
						gFormSegment = Nothing
						Sta2Flg = False
						Reset_data()
						gFormTime.Graph_Reset()
						gFormTime.ControlBox = False
						cFormChild1.ControlBox = False
						SaveRecivedata_as_name_Default()
						CNTR_run_cmd()
					Case etaskNo.eTaskStop
						pTaskNo = etaskNo.eTaskNon
						OnCheckTimer.Enabled = False
						pChekCnt = 1
					Case etaskNo.eTaskTmp
						pTaskNo = etaskNo.eTaskNon
						OnCheckTimer.Enabled = False
						pChekCnt = 1
						bComandFlag = eCmandFlag.bTMP_flag
				End Select
			Else
				' On NAK, if the status strip shows 通信切断, the connection is re-established before
				' the error is shown.
				If ToolcomStatus.Text = "通信切断" Then
					Conect_str()
					pComOn = True
					bPowerOn = False
					Tuusin_setuzoku()
					If Not IsNothing(gFormTime) Then
						If gFormTime.gbShowForm Then Unten_STart_True()
					End If
				End If
				MessageBox.Show("受信エラーNo= " & pLineData(1) & "：再確認をお願いします", "受信エラー",
								 MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Timer2.Enabled = False
				OnCheckTimer.Enabled = False
				pChekCnt = 1
			End If
		End If

		' While recording, each status line (first field STX while polling) is stored in
		' gFileData, and Timer4 is restarted with CountA set to 0.
		If gbTriger Then
			If bSTS_StateFlag And pLineData(0) = "STX" Then
				If pCntLine < cLineMax Then
					gFileData(pCntLine) = strLineData
					CountA = 0
					Timer4.Enabled = True
				Else
					CountA = 0
					Timer4.Enabled = True
					GWrte_data(gFileData, pCntLine - 1)
					pCntLine = 0
					gFileData(pCntLine) = strLineData
				End If
				pCntLine += 1
			Else
				' ACK and NAK lines are not recorded; any other line is appended.
				If pLineData(0) = "ACK" Or pLineData(0) = "NAK" Then
				Else
					gFileData(pCntLine) = strLineData
					pCntLine += 1
				End If
			End If
		Else
			' When recording stops, the buffered lines are flushed once and the count is reset, so
			' the next recording starts with an empty buffer.
			If pCntLine <> 0 Then
				GWrte_data(gFileData, pCntLine - 1)
				pCntLine = 0
				If Not bSTS_StateFlag Then
					gChartLabText(8) = "ﾃﾞｰﾀ停止"
					gFormTime.pLabDisp(8).Text = gChartLabText(8)
				End If
			End If
		End If
	End Sub

End Class
