' Runs the MDI host window's menu and toolbar commands: it creates the settings child form, saves
' its table to CSV, inserts and deletes table rows, and opens the trend and playback graph child
' forms. The table is mirrored in the shared two-dimensional array mainData, and a "-" in row 0,
' column 0 is read as "no data". Saving copies mainData into GlobalData up to the last used row.
' It then writes a row/column count line, the patxt line, a fixed column-name line and one line
' per row. Row edits change the grid first and then read the cells back into mainData, with pbRows
' and gTablRows holding the row count. Each graph form is created once and kept in a shared field
' with a flag (Sta1Flg, Sta2Flg, StaRFlg); its closing handler clears these so the menu can open
' it again.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports winAppZENTEDEX.DefinitionMod
Imports winAppZENTEDEX.FunctionMod
Imports winAppZENTEDEX.Module1
Imports winAppZENTEDEX.GraphicModule

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    '子フォーム終了時
    Private Sub gFormSegment_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Shared state is reset only when no other handler has cancelled the close. Setting
        ' gFormSegment to Nothing makes SGForm build a new form on the next request.
        If e.Cancel = False Then
            gFormSegment = Nothing
            '子フォームが既に開いている場合はフラグを識別に使う

            Sta2Flg = False
            ' The menu item is enabled again only when the table holds data; SGForm disabled it
            ' while the graph was open.
            If mainData(0, 0) <> "-" Then
                ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    '子フォーム終了時
    Private Sub gFrmRecTime_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Same pattern for the playback graph: clearing gFrmRecTime makes RGForm create a new form
        ' next time.
        If e.Cancel = False Then
            gFrmRecTime = Nothing
            '子フォームが既に開いている場合はフラグを識別に使う
            StaRFlg = False

            ' TestToolStripMenuItem was disabled by RGForm; it comes back only if the table is not
            ' empty.
            If mainData(0, 0) <> "-" Then
                TestToolStripMenuItem.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Replaces the settings child with a fresh one. When the table holds data, the user must
    ''' confirm first, because the old form is closed and its contents are lost.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click, NewWindowToolStripMenuItem.Click, NewToolStripButton.Click
        '纏めて新規フォーム生成
        Tool_REC_Status.Text = ""
        If mainData(0, 0) <> "-" Then
            Dim ret As Integer = System.Windows.Forms.MessageBox.Show("データが消去されます。よろしいですか", _
              "ご注意!", _
              MessageBoxButtons.YesNo)
            If ret = DialogResult.No Then
                Return
            End If
        End If

        If IsNothing(cFormChild1) Then
        Else
            cFormChild1.SettingTable_doFormat()
            cFormChild1.Close()
            cFormChild1 = Nothing
        End If

        ' The new form becomes the MDI child, and its closing handler is attached before Show so a
        ' close by the user is seen.
        cFormChild1 = New sMainForm
        Me.IsMdiContainer = True
        cFormChild1.MdiParent = Me
        AddHandler cFormChild1.FormClosing, AddressOf cFormChild1_FormClosing
        cFormChild1.SettingTable_doFormat()
        ' Titles are numbered 1 to 10 and wrap around: when the counter is 10, the next new form
        ' is titled "新規1".
        m_ChildFormNumber += 1
        If (m_ChildFormNumber > 10) Then
            m_ChildFormNumber = 1
        End If
        cFormChild1.Text = "新規" & m_ChildFormNumber
        cFormChild1.Show()
        bLoadFormChild = True

        ' With recDataFileName empty, Save cannot overwrite. It goes to Save As, or refuses if
        ' recPlayFileName is still set.
        recDataFileName = ""
        graph_False()
        USFlg = False
        csvFlg = False
        runFlg = False
        編集EToolStripMenuItem.Visible = True
        AutoComGetNo()
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        ' Shown modally, so this handler returns only after openForm closes.
        openForm.ShowDialog()
    End Sub

    '### 2010MAY 追加 ####################################################################
    Public Sub RadioButn_openFile(ByVal n As Integer)
        ' 1 and 2 select the two file-type menus; any other value does nothing.
        If n = 1 Then
            プログラムファイルToolStripMenuItem.PerformClick()
        ElseIf n = 2 Then
            運転記録ファイルToolStripMenuItem.PerformClick()
        Else
        End If
    End Sub


    ''' <summary>
    ''' Save As is offered when there is a data file name, a playback file name, or any table data.
    ''' All three cases call the same routine, which picks the default file name itself.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        If Not recDataFileName = "" Then

            SettingTable_save_as_name()  '名前を付けて保存  20100302
        ElseIf Not recPlayFileName = "" Then
            SettingTable_save_as_name() '名前を付けて保存  20100302
        ElseIf mainData(0, 0) <> "-" Then
            SettingTable_save_as_name() '名前を付けて保存  20100302
        Else
            MessageBox.Show("ファイルがありません", "情報", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Only a table tied to recDataFileName is overwritten in place. Playback (.run) sources are
    ''' refused, and an unsaved table is routed to Save As.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        If Not recDataFileName = "" Then '上書き保存
            SettingTable_overwrite_save_as_name()  '上書き保存 BoshuBin_ok
        ElseIf Not recPlayFileName = "" Then
            MessageBox.Show("運転記録ファイルは上書き保存できません", "情報", MessageBoxButtons.OK)
        ElseIf mainData(0, 0) <> "-" Then
            SettingTable_save_as_name()
        Else
            MessageBox.Show("ファイルがありません", "情報", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Writes the table to recDataFileName without asking. The file layout is identical to the one
    ''' SettingTable_save_as_name writes.
    ''' </summary>
    Private Sub SettingTable_overwrite_save_as_name()

        Dim cyclCnt As Integer
        Dim Col_cnt As Integer
        Dim pr As Integer
        Dim pc As Integer
        Dim str1 As String
        Dim sFiletool As String

        ' pr bounds the search for used rows below; pc is the number of columns copied and written
        ' per row.
        pr = cFormChild1.pbRows
        pc = cFormChild1.pbCols
        sFiletool = recDataFileName

        cyclCnt = 0
        ' Do...Loop While runs the body before testing, so row 0 is always copied and gValidRows
        ' is at least 1. Copying goes on while any later row's first cell is not "-", so a blank
        ' row inserted between used rows is kept and the rows after it are not dropped.
        Do
            For Col_cnt = 0 To pc - 1
                GlobalData(cyclCnt, Col_cnt) = mainData(cyclCnt, Col_cnt)
            Next
            cyclCnt += 1
        Loop While System.Linq.Enumerable.Range(cyclCnt, pr - cyclCnt).Any(Function(r) mainData(r, 0) <> "-")
        ' Example: with pr = 100 and rows 0 to 4 used (row 2 blank), copying stops after row 4, so
        ' gValidRows = 5. When cyclCnt reaches pr, the range is empty and the loop ends.
        gValidRows = cyclCnt
        str1 = ""

        Try
            ' Append is False, so an existing file is overwritten from the start. Encoding.Default
            ' is the system's ANSI code page.
            Using sw As New StreamWriter(sFiletool, False, System.Text.Encoding.Default) 'csvファイル
                '2行目に行と列数を書き込む
                str1 = gValidRows.ToString() & "," & pc.ToString()
                ' First line holds the counts, e.g. "5,18" for five valid rows of 18 columns.
                sw.WriteLine(str1)
                str1 = patxt  '## 2010MAY ####################################
                sw.WriteLine(str1)
                Str1 = "SEG,SP,TIM,VACON,VACOFF,RELON,RELOFF,GAS1ON,GAS1OFF,GAS2ON,GAS2OFF,EV1ON,EV1OFF,EV2ON,EV2OFF,PID,S.S,BUZ" '## 2010JAN追加 ## 2010MAY ####################################'2010AUG
                sw.WriteLine(str1)
                For cyclCnt = 0 To gValidRows - 1
                    ' Each data line starts with the two-digit row index, then the columns
                    ' separated by commas: row 3 gives "03,-,…".
                    str1 = cyclCnt.ToString("00")

                    For Col_cnt = 0 To pc - 1
                        str1 = str1 & "," & GlobalData(cyclCnt, Col_cnt)
                    Next
                    sw.WriteLine(str1)
                Next
            End Using
        Catch exp As Exception
            ' Open and write errors are shown and not rethrown. GlobalData and gValidRows keep the
            ' values set before the write.
            MessageBox.Show(exp.Message, "ファイルを開くことができません", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    '### 20111017 ADD ##################################################################
    Private Sub SettingTable_save_as_name()
        ' Saves the table under a name the user picks, then ties the table to that file.
        Dim dlg_saveCSV_File As New SaveFileDialog()
        Dim File_name As String
        Dim File_path As String
        Dim cyclCnt As Integer
        Dim Col_cnt As Integer
        Dim pr As Integer
        Dim pc As Integer
        Dim str1 As String
        Dim sFiletool As String

        If Not recDataFileName = "" Then
            ' The default name comes from the data file. Otherwise it comes from the playback file
            ' with ".run" replaced: "a.run" becomes "a.csv".
            sFiletool = recDataFileName '2010FEB追加 ## 2010JUL差し戻し ## 2010MAY ####################################
        Else
            sFiletool = recPlayFileName.Replace(".run", ".csv")
        End If

        dlg_saveCSV_File.FileName = Path.GetFileName(sFiletool)
        ' The dialog opens in FolderCsv and lists only .csv files.
        dlg_saveCSV_File.InitialDirectory = FolderCsv & "\"
        dlg_saveCSV_File.Filter = "CSVファイル (*.csv)|*.csv"
        pr = cFormChild1.pbRows
        pc = cFormChild1.pbCols

        ' On Cancel, nothing is copied, written or renamed.
        If dlg_saveCSV_File.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            File_name = dlg_saveCSV_File.FileName
            File_path = ""
            File_path = Path.GetDirectoryName(File_name)
            '### 2011OCT 追加 ################################################################
            '保存したCSVファイルのフォルダパスを記録
            PutIniFile(Path_ini & "\ZENTEDEX_SYSTEM.INI", "KDFCTL", "CSVPATH", File_path)
            IniDataGet()
            '###############################################################################
            cyclCnt = 0
            ' Same rule as the overwrite save: copying ends after the last row whose column 0 is
            ' not "-", and at least one row is always copied.
            Do
                For Col_cnt = 0 To pc - 1
                    GlobalData(cyclCnt, Col_cnt) = mainData(cyclCnt, Col_cnt)
                Next
                cyclCnt += 1
            Loop While System.Linq.Enumerable.Range(cyclCnt, pr - cyclCnt).Any(Function(r) mainData(r, 0) <> "-")
            gValidRows = cyclCnt
            ' sFiletool only supplied the default name; the write uses File_name.
            sFiletool = ""
            Try
                Using sw As New StreamWriter(File_name, False, System.Text.Encoding.Default) 'csvファイル
                    '2行目に行と列数を書き込む
                    str1 = gValidRows.ToString() & "," & pc.ToString()
                    sw.WriteLine(str1)
                    str1 = patxt  '## 2010MAY ####################################
                    sw.WriteLine(str1)
                    Str1 = "SEG,SP,TIM,VACON,VACOFF,RELON,RELOFF,GAS1ON,GAS1OFF,GAS2ON,GAS2OFF,EV1ON,EV1OFF,EV2ON,EV2OFF,PID,S.S,BUZ" '## 2010JAN追加 ## 2010MAY ####################################
                    sw.WriteLine(str1)
                    For cyclCnt = 0 To gValidRows - 1
                        str1 = cyclCnt.ToString("00")

                        For Col_cnt = 0 To pc - 1
                            str1 = str1 & "," & GlobalData(cyclCnt, Col_cnt)
                        Next
                        sw.WriteLine(str1)
                    Next
                End Using
            Catch exp As Exception
                MessageBox.Show(exp.Message, "ファイルを開くことができません", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Returning here skips the renaming below, so the form title and file names stay
                ' as they were after a failed write.
                Return
            End Try
            ' On success, later Save commands overwrite this file. recPlayFileName is cleared, so
            ' Save no longer refuses, and the trend menus are enabled.
            cFormChild1.Text = Path.GetFileName(File_name)
            recDataFileName = File_name
            recPlayFileName = ""
            ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = True
            ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
            TestToolStripMenuItem.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' End stops the process at once, without the normal form-closing sequence.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        End
    End Sub

    ''' <summary>
    ''' The edit commands only clear the status message.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        ' Arranges the MDI child windows; the other layout handlers differ only in the MdiLayout
        ' value.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        Dim childForm As Form
        ' Each child's close raises its FormClosing handler, which resets the matching shared
        ' field and flag.
        For Each childForm In Me.MdiChildren
            childForm.Close()
        Next
    End Sub

    '---------------------------------------------------------------------------------------------------------------
    '定数定義
    '---------------------------------------------------------------------------------------------------------------
    Private Helpproc As New Process

    Private mCnt As Integer = 0
    Private sCnt As Integer = 0
    Private rCnt As Integer = 0
    ''' <summary>
    ''' A VB upper bound of 50 gives 51 elements.
    ''' </summary>
    Private srcData(50) As String
    Dim print_toolbar_flg As Boolean = False
    Dim PrintPreVFlg As Boolean = False
    Dim PPFlag As Boolean = False


    Dim rcString As String
    Dim scString As String
    Dim rString As String
    Dim sString As String

    Public pComOn As Boolean = False


    Public bLoadFormChild As Boolean = False
    Public bPowerOn As Boolean = False
    Public RecordFlg As Boolean = False
    Private gbTriger As Boolean = False

    '予測開始時間記録
    Private FiFlg As Boolean = False
    ''' <summary>
    ''' Suffix for titles of forms from ShowNewForm; the constructor's form is titled without a
    ''' number.
    ''' </summary>
    Private m_ChildFormNumber As Integer = 0


    ''処理フロー関連
    Public pTaskNo As etaskNo = etaskNo.eTaskNon

    ''' <summary>
    ''' Builds the initial settings child right away, since the menu handlers use cFormChild1
    ''' directly.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.IsMdiContainer = True
        cFormChild1 = New sMainForm

        Me.IsMdiContainer = True
        cFormChild1.MdiParent = Me

        AddHandler cFormChild1.FormClosing, AddressOf cFormChild1_FormClosing

        cFormChild1.Text = "新規"
        cFormChild1.Show()

        bLoadFormChild = True

        '-----------------------------------------------------------------------------
        Me.Text = "ZENTEDEX-75Plus 通信ｿﾌﾄ"
        NewWindowToolStripMenuItem.Visible = False
        ArrangeIconsToolStripMenuItem.Visible = False
        CloseAllToolStripMenuItem.Visible = False
        ToolsMenu.Visible = False
        編集EToolStripMenuItem.Visible = True

        ' AppPath is the working directory at start-up, which need not be the executable's folder.
        AppPath = System.IO.Directory.GetCurrentDirectory()

        Dim SysPath As String
        SysPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' The INI folder lies under the user's Documents folder. It is set before IniDataGet runs,
        ' and Save As writes its INI file here too.
        Path_ini = SysPath & "\" & "Ini"

        '--------------------
        IniDataGet()        '2010MAY
        '--------------------
        g_ptx = 0
        pCntLine = 0
        ' ReDim with upper bound cLineMax gives cLineMax + 1 elements; gReadLineData likewise gets
        ' MAX_MEMORY + 1.
        ReDim gFileData(cLineMax)
        ReDim gReadLineData(MAX_MEMORY)

        Dim NunFolder As String

        NunFolder = FolderUnten & "\"
        ' CreateDirectory also creates any missing parent folders.
        If Directory.Exists(NunFolder) = False Then
            Directory.CreateDirectory(NunFolder)

        End If

        pbFolder = NunFolder

        recDataFileName = ""
        RxStsdataFileName = ""
        recPlayFileName = ""
        tysFlag = 1 'H

        '2011MAY ADD                                                      '2011JUN
        HelpFilePath = "ZENTEDEX-75Plus通信ｿﾌﾄHelp.html"
        Progres_Count()

    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPreviewToolStripButton.Click
        ' The toolbar button reuses the menu item's handler, so both behave the same.
        PrintPreviewToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 全てクリアToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 全てクリアToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        ' Sets bEditDo after formatting the table and clearing the pattern text, so the cleared
        ' table counts as edited.
        cFormChild1.SettingTable_doFormat()
        '### 20111028 追加 ####################
        cFormChild1.txtPattern.Clear()
        cFormChild1.bEditDo = True
        '-------------------------------------

    End Sub

    ''' <summary>
    ''' Inserts a blank row above the selected row. Exactly one row must be selected.
    ''' </summary>
    Private Sub 行の挿入ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 行の挿入ToolStripMenuItem.Click
        Dim nCursl As Integer '2011FEB
        Dim CntRow As Integer
        Dim selectionRecord As Integer '選択されている行数

        selectionRecord = 0

        ' With a single selection, nCursl is that row's index.
        For Each row As DataGridViewRow In cFormChild1.SettingTBL.SelectedRows
            nCursl = row.Index
            selectionRecord += 1
        Next

        ToolStripStatusLabelMsg.Text = ""
        If selectionRecord = 0 Then '行が選択されていない

            System.Windows.Forms.MessageBox.Show("挿入したい行が選択されていません。", "１行を選択してください。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf selectionRecord > 1 Then '2行以上選択されている

            System.Windows.Forms.MessageBox.Show("挿入したい1行のみ選択して実行してください。", "複数行を選択しています。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


        Else
            If Not (cFormChild1.IsEditOK()) Then
                cFormChild1.CellMove()
            End If
            cFormChild1.bEditDo = True

            With cFormChild1

                ' Inserting at the selected row pushes that row and all rows below it down by one.
                .SettingTBL.Rows.Insert(nCursl)
                .pbRows += 1

                gTablRows = cFormChild1.pbRows '行数更新

                .SettingTBL.Rows(nCursl).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter

                ' Runs once, for the new row only. Columns 0 to 13 get "-", and the last three
                ' columns get "A", "0" and "0" in the grid.
                For CntRow = nCursl To nCursl
                    For CntCol As Integer = 0 To 13
                        mainData(CntRow, CntCol) = "-"
                        .SettingTBL.Rows(CntRow).Cells(CntCol).Value = "-"
                    Next
                    .SettingTBL.Rows(CntRow).Cells("Col_PID").Value = "A"
                    .SettingTBL.Rows(CntRow).Cells("Col_SS").Value = "0"
                    .SettingTBL.Rows(CntRow).Cells("Col_Buz").Value = "0"
                Next

                'メインデータに制御コマンドを展開する。
                For CntY As Integer = 0 To gTablRows - 1
                    For CntX As Integer = 0 To 16
                        mainData(CntY, CntX) = .SettingTBL.Rows(CntY).Cells(CntX).Value
                    Next

                Next

                Try
                    ' If the insert left 101 rows, index 100 is dropped and the counts go back
                    ' down. With fewer rows, RemoveAt throws, the message is shown, and the counts
                    ' keep the inserted row.
                    cFormChild1.SettingTBL.Rows.RemoveAt(100)      '最下位の行（番号99)を削除
                    cFormChild1.pbRows -= 1
                    gTablRows = cFormChild1.pbRows             '行数更新
                Catch ex As Exception
                    MessageBox.Show(Err.Description, "最下位の行は削除できません", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' If row 0 reads back as an empty string, it is rebuilt as a blank row. This keeps
                ' the "-" no-data marker that the save and close handlers test.
                If mainData(0, 0) = "" Then
                    '最上位行の初期設定
                    .SettingTBL.Rows(0).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                    For CntCol As Integer = 0 To 13
                        mainData(0, CntCol) = "-"
                        .SettingTBL.Rows(0).Cells(CntCol).Value = "-"
                    Next
                    .SettingTBL.Rows(0).Cells("Col_PID").Value = "A"
                    .SettingTBL.Rows(0).Cells("Col_SS").Value = "0"
                    .SettingTBL.Rows(0).Cells("Col_Buz").Value = "0"
                    'メインデータに航行のコマンドを展開する。
                    For CntX As Integer = 0 To 16
                        mainData(0, CntX) = .SettingTBL.Rows(0).Cells(CntX).Value
                    Next
                End If


            End With
        End If
    End Sub


    ''' <summary>
    ''' Appends one blank row at the bottom. With pbCols = 17, columns 0 to 13 get "-", column 14
    ''' "A", and columns 15 and 16 "0".
    ''' </summary>
    Public Sub InsertRowLast()
        Dim cnt_P As Integer

        cFormChild1.SettingTBL.Rows.Add(1)
        cFormChild1.pbRows += 1

        gTablRows = cFormChild1.pbRows '行数更新

        With cFormChild1
            For cnt_P = 0 To .pbCols - 4
                mainData(.pbRows - 1, cnt_P) = "-"
                .SettingTBL.Rows(.pbRows - 1).Cells(cnt_P).Value = mainData(.pbRows - 1, cnt_P)
            Next
            mainData(.pbRows - 1, .pbCols - 3) = "A"
            mainData(.pbRows - 1, .pbCols - 2) = "0"
            mainData(.pbRows - 1, .pbCols - 1) = "0"
            ' All columns are written to the grid a second time so the last three cells show their
            ' values.
            For cnt_P = 0 To .pbCols - 1
                .SettingTBL.Rows(.pbRows - 1).Cells(cnt_P).Value = mainData(.pbRows - 1, cnt_P)
            Next
            ' The entry just past the last row is also marked "-" in mainData.
            mainData(gTablRows, 0) = "-"
            .SettingTBL.Rows(.pbRows - 1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        End With

    End Sub

    ''' <summary>
    ''' Same as InsertRowLast, but refuses once the table has 100 rows: at 99 the append still
    ''' succeeds, at 100 it is refused.
    ''' </summary>
    Private Sub 行挿入ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 最下位の行挿入ToolStripMenuItem.Click
        Dim cnt_P As Integer
        ToolStripStatusLabelMsg.Text = ""
        If gTablRows > 99 Then

            Console.Beep()
            System.Windows.Forms.MessageBox.Show("これ以上挿入できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' As in the row insert, CellMove is called when IsEditOK returns False, before the
            ' grid gains a row.
            If Not (cFormChild1.IsEditOK()) Then
                cFormChild1.CellMove()
            End If

            cFormChild1.SettingTBL.Rows.Add(1)
            cFormChild1.pbRows += 1

            gTablRows = cFormChild1.pbRows '行数更新

            With cFormChild1
                For cnt_P = 0 To .pbCols - 4
                    mainData(.pbRows - 1, cnt_P) = "-"
                    .SettingTBL.Rows(.pbRows - 1).Cells(cnt_P).Value = mainData(.pbRows - 1, cnt_P)
                Next
                mainData(.pbRows - 1, .pbCols - 3) = "A"
                mainData(.pbRows - 1, .pbCols - 2) = "0"
                mainData(.pbRows - 1, .pbCols - 1) = "0"
                For cnt_P = 0 To .pbCols - 1
                    .SettingTBL.Rows(.pbRows - 1).Cells(cnt_P).Value = mainData(.pbRows - 1, cnt_P)
                Next
                mainData(gTablRows, 0) = "-"
                .SettingTBL.Rows(.pbRows - 1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter

            End With
        End If

    End Sub


    ''' <summary>
    ''' Deletes the one selected row, then appends a blank row so the table size is unchanged: 100
    ''' rows stay 100.
    ''' </summary>
    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim nCursl As Integer
        Dim selectionRecord As Integer '選択されている行数

        ToolStripStatusLabelMsg.Text = ""
        selectionRecord = 0
        For Each row As DataGridViewRow In cFormChild1.SettingTBL.SelectedRows
            nCursl = row.Index
            selectionRecord += 1
        Next
        If selectionRecord = 0 Then '行が選択されていない
            System.Windows.Forms.MessageBox.Show("削除したい行が選択されていません。", "１行を選択してください。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf selectionRecord > 1 Then '2行以上選択されている
            System.Windows.Forms.MessageBox.Show("削除したい1行のみ選択して実行してください。", "複数行を選択しています。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try
            cFormChild1.bEditDo = True
            cFormChild1.SettingTBL.Rows.RemoveAt(nCursl)
            cFormChild1.pbRows -= 1
            gTablRows = cFormChild1.pbRows   '行数更新
            'メインデータに制御コマンドを再設定する

            With cFormChild1
                ' Rows below the deleted one move up by one in mainData. GlobalData gets the same
                ' values.
                For CntY As Integer = 0 To gTablRows - 1
                    For CntX As Integer = 0 To 16
                        mainData(CntY, CntX) = .SettingTBL.Rows(CntY).Cells(CntX).Value
                        GlobalData(CntY, CntX) = mainData(CntY, CntX)
                    Next
                Next
                ' Column 0 past the shortened table is set to "-" in both arrays. The blank row
                ' appended next takes that index and gets "-" again in columns 0 to 13.
                mainData(gTablRows, 0) = "-"
                GlobalData(gTablRows, 0) = mainData(gTablRows, 0)
                .SettingTBL.Rows.Add(1)
                .pbRows += 1
                gTablRows = cFormChild1.pbRows '行数更新
                '段を揃える
                .SettingTBL.Rows(gTablRows - 1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                'ブランクを表示
                For CntCol As Integer = 0 To 13
                    mainData(gTablRows - 1, CntCol) = "-"
                    .SettingTBL.Rows(gTablRows - 1).Cells(CntCol).Value = "-"
                Next
                .SettingTBL.Rows(gTablRows - 1).Cells("Col_PID").Value = "A"
                .SettingTBL.Rows(gTablRows - 1).Cells("Col_SS").Value = "0"
                .SettingTBL.Rows(gTablRows - 1).Cells("Col_Buz").Value = "0"

            End With

        Catch ex As Exception
            ' Any error in the removal or rebuild is reported here; the counts keep whatever
            ' values were set before it.
            MessageBox.Show(Err.Description, "最下位の行は削除できません", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '1時間単位ﾄﾚﾝﾄﾞグラフの表示
    Private Sub ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Click
        ' Does nothing while the hourly graph is open (Sta1Flg).
        ToolStripStatusLabelMsg.Text = ""
        If Sta1Flg = False Then
            ' With the port open and no status received, TMP is sent and the handler returns
            ' without opening the graph. With status received, the graph opens directly.
            If (MsPort.IsOpen = True) Then                                       '通信中

                TempsetFlg = 1
                If bSTS_StateFlag = False Then

                    ' bComandFlag records which command reply is expected.
                    bComandFlag = eCmandFlag.bTMP_flag
                    Dim strCmd As String = "TMP"
                    ' The command is wrapped in the cSTX and cETX characters and ends with CR LF.
                    strCmd = ChrW(cSTX) & strCmd & ChrW(cETX) & vbCrLf
                    MsPort.Write(strCmd)
                    Return
                End If
                GForm()

            Else                                           '停止中
                ' With the port closed, the start-temperature dialog is shown once. After GForm
                ' sets TempsetFlg to 3, later clicks open the graph directly.
                If TempsetFlg = 0 Then
                    TempsetFlg = 1
                    Try
                        TempSet_Form.ShowDialog()
                    Catch ex As Exception
                        MsgBox(ex.Message, , "データエラー：リトライしてください")
                        Return
                    End Try
                Else
                    GForm()
                End If
            End If
        End If
    End Sub

    'セグメント単位ﾄﾚﾝﾄﾞグラフの表示
    Private Sub ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Click
        ToolStripStatusLabelMsg.Text = ""
        ' Returns at once if the segment graph is already open.
        If Sta2Flg Then Return
        ' ﾄﾚﾝﾄﾞ1と同じ流れ：停止中の初回は開始温度の入力、通信中でステータス受信なしはTMPの応答で開く
        If MsPort.IsOpen = False And TempsetFlg = 0 Then              '停止中
            TempsetFlg = 2
            Try
                TempSet_Form.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, , "データエラー：リトライしてください")
            End Try
        ElseIf MsPort.IsOpen And bSTS_StateFlag = False Then          '通信中
            TempsetFlg = 2
            bComandFlag = eCmandFlag.bTMP_flag
            MsPort.Write(ChrW(cSTX) & "TMP" & ChrW(cETX) & vbCrLf)
        Else
            ' Reached when the port is closed and the dialog step is done, or when the port is
            ' open and status has already arrived.
            SGForm()
        End If
    End Sub

    '1時間単位ﾄﾚﾝﾄﾞグラフの表示
    Public Sub GForm()
        '登録する
        Dim stime As Long
        Dim interval As Integer
        ' stime is the number of one-minute divisions, by integer division: gTotalSecond = 3600
        ' gives 60, and 59 gives 0.
        interval = 60
        Startflg = 0

        ' The chart form and its closing handler are created once; later calls reuse the same
        ' form.
        If IsNothing(gFormTime) Then
            Dim hgh As New FmChart
            hgh.MdiParent = Me
            gFormTime = hgh
            Me.IsMdiContainer = True
            '設定フォームの終了時
            AddHandler gFormTime.FormClosing, AddressOf gFormTime_FormClosing
            gCommInitFlag = False
        End If

        'START ======================================
        With gFormTime

            '画面をクリアーする
            .PicMid.Image = Nothing
            .upPic.Image = Nothing
            .LowPic.Image = Nothing
            .gbShowForm = True

            .Text = "ﾄﾚﾝﾄﾞ1《時間単位》"
            .gbThisFormFlag = True
            .Show()
            .chkData()

            ' Setting Sta1Flg keeps the menu handler from reopening the form until it closes.
            Sta1Flg = True

            '時間単位　見やすいように分割数を設定する
            stime = gTotalSecond \ interval    '何分割表示するかを決める
            .CmbT_Item(stime)
            .TimSB()
            .Scr_kan()

            If (bNonSegTime) Then
                bNonSegTime = False
            End If
            ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = False
        End With
        'END =========================================
        TempsetFlg = 3
    End Sub

    ''' <summary>
    ''' Opens the segment trend graph, creating it only when no form exists.
    ''' </summary>
    Public Sub SGForm()

        If IsNothing(gFormSegment) Then
            Dim hgh As New FmSegGraph
            hgh.MdiParent = Me
            gFormSegment = hgh
        End If

        Me.IsMdiContainer = True
        AddHandler gFormSegment.FormClosing, AddressOf gFormSegment_FormClosing
        gCommInitFlag = False
        ' Errors while showing or checking the data are reported. TempsetFlg is still set to 3
        ' afterwards.
        Try
            With gFormSegment

                .Text = "ﾄﾚﾝﾄﾞ2《セグメント単位》"
                .gbThisFormFlag = True
                .gbShowForm = True

                .Show()
                Sta2Flg = True

                .chkData()

                If (bNonSegTime) Then
                    bNonSegTime = False
                End If
                ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = False

            End With

        Catch exp As Exception
            MsgBox(exp.Message, , "データエラー：リトライしてください")
        End Try

        TempsetFlg = 3
    End Sub

    '再生ﾄﾚﾝﾄﾞ1グラフの表示
    Public Sub RGForm()
        ' Creates the playback chart once and attaches its closing handler, which clears
        ' gFrmRecTime and StaRFlg.
        gCommInitFlag = False
        If IsNothing(gFrmRecTime) Then
            Dim hgh As New FmChart_rec
            hgh.MdiParent = Me
            gFrmRecTime = hgh
            Me.IsMdiContainer = True
            '設定フォームの終了時
            AddHandler gFrmRecTime.FormClosing, AddressOf gFrmRecTime_FormClosing
        End If

        With gFrmRecTime
            .gbThisFormFlag = True
            .gbShowForm = True
            .Show()
            .chkData()
            .LabFileTxt()               'ファイル名と値のラベル
            ' Enabling PlayTimer starts the timed drawing of the recorded data.
            .PlayTimer.Enabled = True   'グラフ描画
        End With
        StaRFlg = True
        ' Stays disabled until the playback form closes and its handler enables it again.
        TestToolStripMenuItem.Enabled = False
    End Sub

End Class
