''' <summary>
''' Lets the user pick a program number before the command held in bComandFlag is sent. Load fills
''' the lists and preselects PROG_NO for write and run. OK, for a run, requires the choice to match
''' PROG_NO and resets the graph forms, then stores the choice and calls CNTR_run_cmd. Cancel only
''' clears the flag.
''' </summary>
Public Class PinForm

    Private Sub PinForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With CmbPROG_No
            .Text = "00"
            For i = 0 To 49
                .Items.Add(i.ToString("00"))
            Next
        End With

        With CmbSeg_No
            .Text = "00"
            For i = 0 To SegMax
                .Items.Add(i.ToString("00"))
            Next
        End With

        ' set the corresponding contents of the pin form
        Select Case bComandFlag
            Case eCmandFlag.bRDP_flag '読み出し指令
                ' do nothing
            Case eCmandFlag.bWrite_flag '書き込み指令
                CmbPROG_No.Text = PROG_NO
            Case eCmandFlag.bRUN_flag
                CmbPROG_No.Text = PROG_NO
            Case Else

        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Select Case bComandFlag
            Case eCmandFlag.bRDP_flag
            Case eCmandFlag.bWrite_flag
            Case eCmandFlag.bRUN_flag
                ' A run must use the pattern number already shown in the trend graph.
                If PROG_NO <> CmbPROG_No.Text Then
                    MessageBox.Show("トレンド表示と違うパターンNoです。ご確認ください！", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim fm As Form
                For Each fm In MDI_hostForm.MdiChildren
                    If fm.Name = "FmSegGraph" Then
                        fm.Close()
                    End If
                Next
                MDI_hostForm.gFormSegment = Nothing

                Sta2Flg = False
                MDI_hostForm.Reset_data()
                MDI_hostForm.gFormTime.Graph_Reset()

                MDI_hostForm.gFormTime.ControlBox = False
                MDI_hostForm.cFormChild1.ControlBox = False

                MDI_hostForm.SaveRecivedata_as_name_Default()
        End Select

        ' PROG_NO is set before CNTR_run_cmd so the command uses the chosen number; for read and
        ' write this is where it changes.
        PROG_NO = CmbPROG_No.Text
        Me.Close()
        MDI_hostForm.CNTR_run_cmd()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
        ' Clearing the flag leaves no command pending after the form closes.
        bComandFlag = eCmandFlag.bNone_flag
    End Sub
End Class
