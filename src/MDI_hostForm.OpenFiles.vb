Imports System.IO

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    '### 開く：プログラムファイル(csv) ######################################################
    Private Sub プログラムファイルToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles プログラムファイルToolStripMenuItem.Click
        Dim File_name As String = OpenFile_select(FolderCsv, "CSVファイル (*.csv)|*.csv")
        If File_name = "" OrElse Not OpenFile_read(File_name, 1) Then
            Return
        End If
        ' 保存した後と同じ状態：上書き保存はこのファイルへ
        recDataFileName = File_name
        recPlayFileName = ""
        csvFlg = True
        runFlg = False
        Mov_graph_True()
    End Sub

    '### 開く：運転記録ファイル(run) ######################################################
    Private Sub 運転記録ファイルToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 運転記録ファイルToolStripMenuItem.Click
        Dim File_name As String = OpenFile_select(FolderUnten, "ZENTEDEX75plus runファイル (*.run)|*.run")
        If File_name = "" OrElse Not OpenFile_read(File_name, 0) Then
            Return
        End If
        recPlayFileName = File_name
        recDataFileName = ""
        runFlg = True
        csvFlg = False
        Rec_graph_True()
    End Sub

    ''' <summary>
    ''' Refuses while recording, asks as ShowNewForm does when the table holds data, then lets the
    ''' user choose a file in sFolder. Returns "" when nothing is to be opened.
    ''' </summary>
    Private Function OpenFile_select(ByVal sFolder As String, ByVal sFilter As String) As String
        Dim dlg_openFile As New OpenFileDialog()
        ToolStripStatusLabelMsg.Text = ""
        If RecordFlg Then
            MessageBox.Show("運転記録中はファイルを開けません", "情報", MessageBoxButtons.OK)
            Return ""
        End If
        If mainData(0, 0) <> "-" Then
            If System.Windows.Forms.MessageBox.Show("データが消去されます。よろしいですか", "ご注意!", MessageBoxButtons.YesNo) = DialogResult.No Then
                Return ""
            End If
        End If
        dlg_openFile.InitialDirectory = sFolder & "\"
        dlg_openFile.Filter = sFilter
        If dlg_openFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Return dlg_openFile.FileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Reads a file in the system ANSI code page, as its writer wrote it, into a fresh table as the
    ''' data read builds one: line 1 "rows,17", line 2 the pattern name, then the rows, each row's
    ''' 17 values from field nCol on. A program file (nCol 1) has the header "SEG,SP,..." before its
    ''' rows "NN,...". A run record (nCol 0, SaveFirst) has the caption line after its rows, then the
    ''' status lines "STX,f1..f11" that GWrte_data appended; fields 1 to 11 go to RecmainData.
    ''' </summary>
    Private Function OpenFile_read(ByVal File_name As String, ByVal nCol As Integer) As Boolean
        Dim pRows As Integer
        Dim sPattern As String
        Dim pLine() As String
        Dim Row_cnt As Integer
        Dim Col_cnt As Integer
        Try
            Using sr As New StreamReader(File_name, System.Text.Encoding.Default)
                pRows = CInt(Split(sr.ReadLine(), ",")(0))
                sPattern = sr.ReadLine()
                If nCol = 1 Then
                    sr.ReadLine() '見出し行
                End If

                If Not IsNothing(cFormChild1) Then
                    ' 書式を戻してから閉じるので、閉じるときの確認は出ない
                    cFormChild1.SettingTable_doFormat()
                    cFormChild1.Close()
                    cFormChild1 = Nothing
                End If
                cFormChild1 = New sMainForm
                Me.IsMdiContainer = True
                cFormChild1.MdiParent = Me
                AddHandler cFormChild1.FormClosing, AddressOf cFormChild1_FormClosing
                cFormChild1.SettingTable_doFormat()
                bLoadFormChild = True
                USFlg = False
                編集EToolStripMenuItem.Visible = True

                cFormChild1.txtPattern.Text = sPattern
                For Row_cnt = 0 To pRows - 1
                    pLine = Split(sr.ReadLine(), ",")
                    For Col_cnt = 0 To cFormChild1.pbCols - 1
                        GlobalData(Row_cnt, Col_cnt) = cFormChild1.Chg_ValueFormat(pLine(Col_cnt + nCol), Col_cnt)
                    Next
                    cFormChild1.settingTable_row_update(Row_cnt)
                Next
                mainData(pRows, 0) = "-"
                gValidRows = pRows
                cFormChild1.Show()

                If nCol = 0 Then
                    sr.ReadLine() '見出し行
                    rec_gTableRow = 0
                    Do Until sr.EndOfStream Or rec_gTableRow > RecRowMax
                        pLine = Split(sr.ReadLine(), ",")
                        ' 11項目そろった状態行だけを記録データにする
                        If UBound(pLine) >= RecColMax Then
                            For Col_cnt = 0 To RecColMax - 1
                                RecmainData(rec_gTableRow, Col_cnt) = pLine(Col_cnt + 1)
                            Next
                            rec_gTableRow += 1
                        End If
                    Loop
                End If
            End Using
        Catch exp As Exception
            MessageBox.Show(exp.Message, "ファイルを開くことができません", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        cFormChild1.Text = Path.GetFileName(File_name)
        Return True
    End Function

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem.PerformClick()
    End Sub

End Class
