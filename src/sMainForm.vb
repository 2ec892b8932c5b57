' Edits a 100-row, 17-column settings grid and keeps the shared string array mainData in step with
' what the grid shows. Keystrokes, text changes and mouse clicks on the grid raise cellFlag, and
' so does losing focus after a grid click. CellValueChanged then normalizes the edited cell
' through Chg_ValueFormat and stores the result in mainData: H:MM times in columns 1 to 13, a
' digit or "A" in column 14, bounded numbers in 15 and 16, and a capped integer elsewhere.
' Cell_editdo does the same commit on demand, and the bEditOK/bEditDo pair lets callers ask
' whether an edit is in progress. The Delete key arms Timer1 and each handled cell edit arms
' Timer2; their one-shot ticks fill emptied cells with column defaults and update the host
' window's graph state from row 0 and global flags. Closing and FormClosing cooperate through
' closeFlag: Closing decides whether to clear the table and go on, and FormClosing resets the host
' window only when closeFlag is False.
Imports System.ComponentModel

Public Class sMainForm
    ''' <summary>
    ''' True once the user has typed, clicked or changed grid text; SettingTable_cls and
    ''' CellValueChanged set it back to False.
    ''' </summary>
    Private cellFlag As Boolean
    ''' <summary>
    ''' False from CellBeginEdit until a value is committed by CellValueChanged or Cell_editdo;
    ''' returned by IsEditOK.
    ''' </summary>
    Public bEditOK As Boolean
    ''' <summary>
    ''' True from CellBeginEdit until Cell_editdo finishes; CellValueChanged does not clear it.
    ''' Returned by IsEditDoing.
    ''' </summary>
    Public bEditDo As Boolean
    ''' <summary>
    ''' Set True on Load and when the user declines the close prompt; a False value tells
    ''' FormClosing to reset the host window's state.
    ''' </summary>
    Public closeFlag As Boolean
    ''' <summary>
    ''' Grid row count; every loop over rows runs 0 to pbRows - 1, and row pbRows of mainData gets
    ''' "-" in column 0 after clearing or after a row deletion.
    ''' </summary>
    Public pbRows As Integer
    ''' <summary>
    ''' Column count; when UserDeletedRow rebuilds a row, the last three columns get "A", "0", "0"
    ''' and the rest get "-".
    ''' </summary>
    Public pbCols As Integer
    ''' <summary>
    ''' Row and column of the last cell pressed with the mouse, set in CellMouseDown; CellMove uses
    ''' them, and Cell_editdo falls back on them.
    ''' </summary>
    Private pCurRow, pCurCol As Integer

    ''' <summary>
    ''' Builds the grid with 100 rows, blanks it, writes the per-row defaults and copies every cell
    ''' into mainData, so mainData starts as an exact text copy of the grid.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ' Rows are added before SettingTable_cls runs because that routine indexes rows 0 to
        ' pbRows - 1.
        SettingTBL.Rows.Add(100)
        pbRows = 100
        pbCols = 17

        gTablRows = pbRows

        ' SettingTable_cls also sets cellFlag False, so the default values written below are not
        ' reformatted by CellValueChanged.
        SettingTable_cls()
        Dim i As Integer
        Dim j As Integer
        With SettingTBL
            For i = 0 To pbRows - 1
                .Rows(i).Cells("Col_PID").Value = "A"
                .Rows(i).Cells("Col_SS").Value = "0"
                .Rows(i).Cells("Col_Buz").Value = "0"
            Next i
        End With
        With SettingTBL
            For i = 0 To pbRows - 1
                For j = 0 To pbCols - 1
                    ' After the loops above, each row holds "-" in its unnamed columns and "A",
                    ' "0", "0" in the three named columns, and mainData receives that text.
                    mainData(i, j) = CStr(.Rows(i).Cells(j).Value)
                Next j
            Next i
        End With

        cellFlag = False

        ' From here the grid holds only the pbRows rows added above; users cannot append more.
        SettingTBL.AllowUserToAddRows = False

        bEditOK = True
        bEditDo = False
    End Sub
    Public Sub SMainForm_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clearing CurrentCell leaves no cell selected when the form first appears, so nothing is
        ' in edit mode until the user picks a cell.
        SettingTBL.CurrentCell = Nothing
    End Sub

    Public Function IsEditOK() As Boolean
        Return bEditOK
    End Function
    Public Function IsEditDoing() As Boolean
        Return bEditDo
    End Function
    ''' <summary>
    ''' Moves the current cell away from the last clicked one. If that was row 0, column 0, it goes
    ''' to row 1, column 0; otherwise it goes to row 0, column 0. SettingTBL(col, row) takes the
    ''' column first. Changing CurrentCell ends an edit in progress, which lets a pending value be
    ''' committed.
    ''' </summary>
    Public Sub CellMove()
        If pCurRow = 0 And pCurCol = 0 Then
            SettingTBL.CurrentCell = SettingTBL(0, 1)
        Else
            SettingTBL.CurrentCell = SettingTBL(0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Returns the grid to its freshly built state: blanks every cell, writes the per-row defaults
    ''' and copies the grid into mainData, the same steps the constructor takes. An error in either
    ''' phase shows a warning and stops the rest of that phase.
    ''' </summary>
    Public Sub SettingTable_doFormat()
        'フォーマット初期化
        Dim i As Integer
        Dim j As Integer

        SettingTable_cls()

        'フォーマット設定
        With SettingTBL
            Try
                For i = 0 To pbRows - 1
                    .Rows(i).Cells("Col_PID").Value = "A"
                    .Rows(i).Cells("Col_SS").Value = "0"
                    .Rows(i).Cells("Col_Buz").Value = "0"
                Next i
            Catch ex As Exception
                MessageBox.Show("エラー", "警告", MessageBoxButtons.OK)
            End Try
        End With

        'フォーマット設定パターン保存初期化
        With SettingTBL
            Try
                ' Cell (0,0) ensures mainData(0, 0) reads "-", which sMainForm_Closing treats as
                ' an empty table needing no prompt.
                .Rows(0).Cells(0).Value = "-"
                For i = 0 To pbRows - 1
                    For j = 0 To pbCols - 1
                        mainData(i, j) = CStr(.Rows(i).Cells(j).Value)
                    Next j
                Next i
            Catch ex As Exception
                MessageBox.Show("エラー", "警告", MessageBoxButtons.OK)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Writes a centered "-" into every grid cell but sets the matching mainData entry to "" rather
    ''' than "-", so mainData differs from the grid until a caller copies the grid back, as the
    ''' constructor and SettingTable_doFormat do.
    ''' </summary>
    Public Sub SettingTable_cls()
        cellFlag = False
        Try
            Dim i As Integer 'Rows Index
            Dim j As Integer 'Cols Index
            With SettingTBL
                For i = 0 To pbRows - 1
                    For j = 0 To pbCols - 1
                        mainData(i, j) = ""
                        .Rows(i).Cells(j).Value = "-"
                        .Rows(i).Cells(j).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Next j
                Next i
                ' Row pbRows of mainData is one past the last grid row, so mainData must be sized
                ' for at least pbRows + 1 rows.
                mainData(pbRows, 0) = "-"
                ' Clearing the text box also raises txtPattern_TextChanged, which clears patxt.
                txtPattern.Text = ""
            End With
        Catch ex As Exception
            MessageBox.Show("エラー", "警告", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Copies row argRow from GlobalData into mainData and then into the grid. If cellFlag is True
    ''' and the current cell lies in that row, CellValueChanged reformats that one cell through
    ''' Chg_ValueFormat; the other cells keep the GlobalData text.
    ''' </summary>
    Public Sub settingTable_row_update(ByVal argRow As Integer)
        Dim i As Integer
        Dim j As Integer
        i = argRow
        With SettingTBL
            For j = 0 To pbCols - 1
                mainData(i, j) = GlobalData(i, j)
                .Rows(i).Cells(j).Value = mainData(i, j)
            Next j
        End With
    End Sub

    Private Sub SettingTBL_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles SettingTBL.CellPainting
        ' Only row-header cells (ColumnIndex -1, RowIndex 0 or more) are drawn here: the default
        ' header is painted first, then the row index in two digits, right-aligned, so row 7 shows
        ' "07". Setting e.Handled stops the grid from painting over it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '行ヘッダーのセルが描画されるとき
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'セルのデフォルトの描画処理を行う
            Dim indexRct As Rectangle
            'インデックスを描画する範囲を決定する
            indexRct = e.CellBounds
            '上下左右に2ドットずつ余白を持たせる
            indexRct.Inflate(-2, -2)

            'インデックスを描画する
            TextRenderer.DrawText(e.Graphics, _
                e.RowIndex.ToString("D2"), _
                e.CellStyle.Font, _
                indexRct, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Chooses a rule by column: 1 to 13 take times as H:MM with at most 99 hours, 14 takes one
    ''' digit or "A", 15 takes 0 to 99, 16 takes 0 to 5, and any other column an integer capped at
    ''' SetValueMax. Minutes over 59 carry one hour, e.g. "1275" gives minutes 75 -&gt; "15" and
    ''' hours 12 + 1 -&gt; "13:15".
    ''' </summary>
    Public Function Chg_ValueFormat(ByVal cellMoji As String, ByVal vCol As Integer) As String
        '編集終了後の値をフォーマットに変換
        'cellMoji:入力値,vCol:カラムインデックス
        'Return String:出力値



        'vCol=編集中のセルのカラムインデックス
        'cellMoji=編集中のセルの値

        Dim rStr As String
        Dim n5 As Integer
        Dim itmp1 As Integer
        Dim itmp2 As Integer
        Dim itmp3 As Integer
        Dim itmp4 As Integer
        Dim itmp5 As String
        Dim dateKey As Date
        Dim string_buf As String
        Dim rev As Integer

        n5 = cellMoji.Length

        If vCol >= 1 And vCol < 14 Then

            ' Only the first character goes to Char.IsDigit, because the string converts to that
            ' character. So "1a" passes here and is rejected later, while "" or "x5" returns "-"
            ' at once.
            If Char.IsDigit(cellMoji) = False Or cellMoji.Equals("") Then

                rStr = "-"

            ElseIf cellMoji.Contains(":") Then

                ' In the colon form the two characters after the colon are the minutes. With 3
                ' characters or fewer, fewer than two characters follow the colon, so Substring
                ' throws and the catch shows a message and returns "-".
                If n5 <= 5 And n5 > 0 Then

                    string_buf = cellMoji

                    itmp3 = cellMoji.IndexOf(":")

                    Try
                        itmp5 = string_buf.Substring(itmp3 + 1, 2)

                        If Int32.TryParse(itmp5, itmp2) Then
                            ' Minutes 60 to 99 wrap and set rev to add an hour: "1:75" keeps
                            ' minutes 15 and yields "2:15".
                            If itmp2 > 59 Then
                                itmp5 = (itmp2 - 60).ToString("00")
                                rev = 1
                            Else
                                rev = 0
                            End If
                        Else
                            rStr = "-"
                            Return rStr
                        End If

                    Catch ex As Exception
                        MessageBox.Show("HH:MMの形式で入力してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        rStr = "-"
                        Return rStr
                    End Try

                    ' Five characters mean "HH:MM". Hours are rebuilt with CStr, so "05:30"
                    ' becomes "5:30". Hours over 99 arise only from a carry and return "-":
                    ' "99:70" gives 100 hours and "-", while "99:30" stays "99:30".
                    If n5 = 5 Then

                        itmp1 = CInt(string_buf.Substring(0, 2))
                        itmp1 = itmp1 + rev
                        If itmp1 > 99 Then
                            itmp1 = 99
                            If itmp2 > 59 Then
                                rStr = "-"
                            Else
                                string_buf = CStr(itmp1) & ":" & itmp5
                                rStr = string_buf
                            End If
                        Else
                            string_buf = CStr(itmp1) & ":" & itmp5
                            rStr = string_buf
                        End If
                    ElseIf n5 = 4 Then

                        ' Four characters with the colon at index 1 mean one hour digit, e.g.
                        ' "9:75" gives "10:15"; "12:5" already failed in the Substring above.
                        itmp1 = CInt(string_buf.Substring(0, 1))
                        itmp1 = itmp1 + rev
                        string_buf = CStr(itmp1) & ":" & itmp5
                        rStr = string_buf
                    Else
                        rStr = "-"
                    End If
                Else
                    rStr = "-"
                End If
            ElseIf n5 > 5 Then
                rStr = "-"
            ElseIf n5 = 5 Then
                string_buf = cellMoji
                itmp5 = string_buf.Substring(3, 2)

                If Int32.TryParse(itmp5, itmp2) Then
                    If itmp2 > 59 Then
                        itmp5 = (itmp2 - 60).ToString("00")
                        rev = 1
                    Else
                        rev = 0
                    End If

                    ' Three hour digits are allowed only up to 099: "12345" (123 hours) returns
                    ' "-", "09930" gives "99:30", and "05975" carries 59 + 1 to give "60:15".
                    itmp1 = CInt(string_buf.Substring(0, 3))
                    If itmp1 > 99 Then
                        rStr = "-"
                    Else
                        itmp1 = itmp1 + rev
                        If itmp1 > 99 Then
                            itmp1 = 99
                            If itmp2 > 59 Then
                                rStr = "-"
                            Else
                                string_buf = CStr(itmp1) & ":" & itmp5
                                rStr = string_buf
                            End If
                        Else
                            string_buf = CStr(itmp1) & ":" & itmp5
                            rStr = string_buf
                        End If
                    End If

                Else
                    rStr = "-"
                End If
            ElseIf n5 = 4 Then
                string_buf = cellMoji
                itmp5 = string_buf.Substring(2, 2)

                If Int32.TryParse(itmp5, itmp2) Then
                    If itmp2 > 59 Then
                        itmp5 = (itmp2 - 60).ToString("00")
                        rev = 1
                    Else
                        rev = 0
                    End If

                    ' e.g. "0830" gives "8:30"; "9999" carries minutes 99 to "39" and hours to
                    ' 100, which returns "-".
                    itmp1 = CInt(string_buf.Substring(0, 2))
                    itmp1 = itmp1 + rev
                    If itmp1 > 99 Then
                        itmp1 = 99
                        If itmp2 > 59 Then
                            rStr = "-"
                        Else
                            string_buf = CStr(itmp1) & ":" & itmp5
                            rStr = string_buf
                        End If
                    Else
                        string_buf = CStr(itmp1) & ":" & itmp5
                        rStr = string_buf
                    End If

                Else
                    rStr = "-"
                End If
            ElseIf n5 = 3 Then
                string_buf = cellMoji
                itmp5 = string_buf.Substring(1, 2)

                If Int32.TryParse(itmp5, itmp2) Then
                    If itmp2 > 59 Then
                        itmp5 = (itmp2 - 60).ToString("00")
                        rev = 1
                    Else
                        rev = 0
                    End If

                    ' e.g. "130" gives "1:30" and "960" gives "10:00"; the built text must also
                    ' parse with Date.TryParse, or the result is "-".
                    itmp1 = CInt(string_buf.Substring(0, 1))
                    itmp1 = itmp1 + rev
                    string_buf = CStr(itmp1) & ":" & itmp5
                    If Date.TryParse(string_buf, dateKey) Then
                        rStr = string_buf
                    Else
                        rStr = "-"
                    End If
                Else
                    rStr = "-"
                End If
            ElseIf n5 = 2 Then
                string_buf = cellMoji
                itmp5 = string_buf.Substring(0, 2)

                ' Two digits are minutes only: "45" gives "0:45" and "75" gives "1:15".
                If Int32.TryParse(itmp5, itmp2) Then
                    If itmp2 > 59 Then
                        itmp5 = (itmp2 - 60).ToString("00")
                        itmp1 = 1
                    Else
                        itmp1 = 0
                    End If
                    string_buf = CStr(itmp1) & ":" & itmp5
                    rStr = string_buf
                Else
                    rStr = "-"
                End If
            ElseIf n5 = 1 Then
                string_buf = cellMoji
                itmp5 = string_buf.Substring(0, 1)

                ' e.g. "5" gives "0:05".
                If Int32.TryParse(itmp5, itmp2) Then
                    string_buf = "0:" & itmp2.ToString("00")
                    rStr = string_buf
                Else
                    rStr = "-"
                End If
            Else 'Empty 
                string_buf = cellMoji
                itmp5 = string_buf.Substring(0, 1)

                If Int32.TryParse(itmp5, itmp2) Then
                    string_buf = "0:" & itmp2.ToString("00")
                    rStr = string_buf
                Else
                    rStr = "-"
                End If
            End If


        ElseIf vCol = 14 Then

            ' Column 14 keeps a single digit 0 to 9; anything else, including "10", negatives and
            ' text, becomes "A".
            If Int32.TryParse(cellMoji, itmp3) Then 'Convert Success
                If itmp3 >= 0 And itmp3 < 10 Then
                    rStr = itmp3.ToString
                ElseIf itmp3 = 10 Then
                    rStr = "A"
                Else
                    rStr = "A"
                End If
            Else
                If cellMoji = "a" Or cellMoji = "A" Then
                    rStr = "A"
                Else
                    rStr = "A"
                End If
            End If

        ElseIf vCol = 15 Then

            If Int32.TryParse(cellMoji, itmp3) Then 'Convert Success
                ' Column 15 accepts 0 to 99; out-of-range or non-numeric input becomes "0".
                If itmp3 >= 0 And itmp3 < 100 Then
                    rStr = itmp3.ToString
                Else
                    rStr = "0"
                End If
            Else
                rStr = "0"
            End If

        ElseIf vCol = 16 Then

            If Int32.TryParse(cellMoji, itmp3) Then 'Convert Success
                ' Column 16 accepts 0 to 5, e.g. "7" becomes "0".
                If itmp3 >= 0 And itmp3 < 6 Then
                    rStr = itmp3.ToString
                Else
                    rStr = "0"
                End If
            Else
                rStr = "0"
            End If

        Else

            ' Column 0 and any column not matched above land here: integers above SetValueMax are
            ' lowered to it, negatives pass unchanged, and non-numeric text gives "-".
            If Int32.TryParse(cellMoji, itmp4) Then 'Convert Success
                If itmp4 > SetValueMax Then
                    itmp4 = SetValueMax
                End If
                rStr = itmp4.ToString
            Else
                rStr = "-"
            End If
        End If
        Return rStr
    End Function
    ''' <summary>
    ''' Commits the value of the current cell, which arrow keys may have moved away from the last
    ''' clicked cell (pCurRow, pCurCol), using the same formatting as CellValueChanged, then marks
    ''' editing as finished.
    ''' </summary>
    Public Sub Cell_editdo()
        Dim i As Integer
        Dim itmp1 As Integer
        Dim itmp2 As Integer
        Dim cellMoji As String

        ' pCurRow and pCurCol stay as the row and column for the catch path if reading CurrentCell
        ' below throws, e.g. when no cell is current.
        itmp1 = pCurRow
        itmp2 = pCurCol

        Try
            itmp1 = Me.SettingTBL.CurrentCell.RowIndex
            itmp2 = Me.SettingTBL.CurrentCell.ColumnIndex

            ' Value.ToString throws when the cell holds Nothing, which sends control to the catch
            ' path.
            cellMoji = Me.SettingTBL.CurrentCell.Value.ToString
            If cellMoji = "" Then

                ' Clearing column 0 resets the whole row: columns 0 to 13 become "-", the named
                ' columns get "A", "0", "0" in the grid, and mainData columns 14 to 16 get "10",
                ' "0", "0".
                If itmp2 = 0 Then
                    i = 0
                    Do
                        mainData(itmp1, i) = "-"
                        Me.SettingTBL.Rows(itmp1).Cells(i).Value = "-"
                        i = i + 1
                    Loop Until i > 13
                    Me.SettingTBL.Rows(itmp1).Cells("Col_PID").Value = "A"
                    Me.SettingTBL.Rows(itmp1).Cells("Col_SS").Value = "0"
                    Me.SettingTBL.Rows(itmp1).Cells("Col_Buz").Value = "0"

                    mainData(itmp1, 14) = "10"
                    mainData(itmp1, 15) = "0"
                    mainData(itmp1, 16) = "0"
                Else
                    ' Other emptied cells are formatted too, so "" becomes "-" in columns 1 to 13,
                    ' "A" in column 14 and "0" in columns 15 and 16.
                    Me.SettingTBL.CurrentCell.Value() = Chg_ValueFormat(cellMoji, itmp2)
                    mainData(itmp1, itmp2) = CStr(Me.SettingTBL.CurrentCell.Value())
                End If

            Else
                Me.SettingTBL.CurrentCell.Value() = Chg_ValueFormat(cellMoji, itmp2)
                mainData(itmp1, itmp2) = CStr(Me.SettingTBL.CurrentCell.Value())
            End If

            ' Marks the edit as finished for IsEditOK and IsEditDoing.
            bEditOK = True
            bEditDo = False
        Catch ex As Exception
            ' This failure path resets the row that was being edited, and then copies all 17
            ' columns of that row into mainData.
            Me.SettingTBL.Rows(itmp1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            i = 0
            Do
                mainData(itmp1, i) = "-"
                Me.SettingTBL.Rows(itmp1).Cells(i).Value = "-"
                i = i + 1
            Loop Until i > 13

            Me.SettingTBL.Rows(itmp1).Cells("Col_PID").Value = "A"
            Me.SettingTBL.Rows(itmp1).Cells("Col_SS").Value = "0"
            Me.SettingTBL.Rows(itmp1).Cells("Col_Buz").Value = "0"

            For i = 0 To 16
                mainData(itmp1, i) = CStr(Me.SettingTBL.Rows(itmp1).Cells(i).Value)
            Next i
            ' bEditOK and bEditDo are left unchanged on this path, so IsEditDoing can still report
            ' an edit in progress.
            MessageBox.Show("編集中のセルの値が確定できませんでした。" & vbNewLine & _
                 " 他のセルをクリックして完了させてください", "お願い", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
  
    Private Sub SettingTBL_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingTBL.CellValueChanged
        Dim i As Integer
        Dim colIndex As Integer
        Dim rowIndex As Integer
        Dim cellMoji As String

        ' Writing CurrentCell.Value below raises CellValueChanged again. Clearing cellFlag first
        ' makes that nested call skip its work, so each user edit is formatted only once. Values
        ' written while cellFlag is False, or into a cell other than the current one (the rows that
        ' 行の挿入 and 行削除 write), are kept exactly as written.
        If cellFlag AndAlso SettingTBL.CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then
            'セルの値が変更された場合...
            cellFlag = False
            ' The event's indexes match the current cell because of the address check above.
            colIndex = e.ColumnIndex
            rowIndex = e.RowIndex


            Try
                cellMoji = Me.SettingTBL.CurrentCell.Value.ToString
                If cellMoji = "" Then

                    ' Cleared cells are stored in mainData as "-", as the grid shows them and as
                    ' Cell_editdo stores them.
                    If colIndex = 0 Then
                        i = 0
                        Do
                            mainData(rowIndex, i) = "-"
                            Me.SettingTBL.Rows(rowIndex).Cells(i).Value = "-"
                            i = i + 1
                        Loop Until i > 13
                        Me.SettingTBL.Rows(rowIndex).Cells("Col_PID").Value = "A"
                        Me.SettingTBL.Rows(rowIndex).Cells("Col_SS").Value = "0"
                        Me.SettingTBL.Rows(rowIndex).Cells("Col_Buz").Value = "0"

                        mainData(rowIndex, 14) = "10"
                        mainData(rowIndex, 15) = "0"
                        mainData(rowIndex, 16) = "0"
                    Else
                        Me.SettingTBL.CurrentCell.Value() = Chg_ValueFormat(cellMoji, colIndex)
                        mainData(rowIndex, colIndex) = CStr(Me.SettingTBL.CurrentCell.Value())
                    End If
                Else
                    Me.SettingTBL.CurrentCell.Value() = Chg_ValueFormat(cellMoji, colIndex)
                    mainData(rowIndex, colIndex) = CStr(Me.SettingTBL.CurrentCell.Value())
                End If

                ' Only bEditOK is restored here; bEditDo stays True until Cell_editdo runs.
                bEditOK = True

            Catch ex As Exception
                ' On failure the current cell gets its column's padded default ("-", " A " or " 0
                ' "), and mainData takes that same text.
                txtConversion(colIndex)
                mainData(rowIndex, colIndex) = CStr(Me.SettingTBL.CurrentCell.Value())
            End Try
            ' Timer2 re-evaluates the host window's graph state on its next tick, after this
            ' handler and any nested events have finished.
            Timer2.Enabled = True
        End If

    End Sub

    Private Sub SettingTBL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SettingTBL.KeyDown

        ' In read-only mode Delete is swallowed so it cannot clear a cell.
        If SettingTBL.ReadOnly Then
            If e.KeyCode = Keys.Delete Then

                e.Handled = True
            End If
        Else
            If e.KeyData = Keys.Delete Then 'DELキーが押された時


                With SettingTBL
                    ' IsNot compares references; the "" literal written below is the same interned
                    ' string, so a cell still holding it gets " - " on a second Delete.
                    If .CurrentCell.Value() IsNot "" Then

                        ' With cellFlag True this write goes through CellValueChanged, which turns
                        ' the emptied cell into its column default or, in column 0, resets the
                        ' row.
                        .CurrentCell.Value() = ""

                    Else
                        .CurrentCell.Value() = " - "
                    End If
                End With
                ' Timer1 then replaces any cell still holding that "" with its column default.
                Timer1.Enabled = True
            End If
        End If
    End Sub

    Private Sub SettingTBL_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SettingTBL.KeyPress
        ' Any typed character marks the next value change as a user edit.
        cellFlag = True
    End Sub

  
    Private Sub SettingTBL_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingTBL.LostFocus
        ' cursolflg is 1 after a grid mouse click and 0 after a click in txtPattern, so leaving
        ' the grid sets cellFlag only when the grid was clicked last.
        If cursolflg = 1 Then
            cellFlag = True
        End If
    End Sub

    Private Sub SettingTBL_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SettingTBL.MouseClick
        cellFlag = True
        ' Records that the grid, not txtPattern, was clicked last; SettingTBL_LostFocus reads it.
        cursolflg = 1
    End Sub
  
    Private Sub SettingTBL_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SettingTBL.CellMouseDown
        'クリックされたセルの位置を調べる
        pCurRow = e.RowIndex
        pCurCol = e.ColumnIndex
    End Sub

    Private Sub sMainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the host window is recording, the close is refused.
        If MDI_hostForm.RecordFlg Then
            e.Cancel = True
        Else
            ' closeFlag is True after Load and after the user declines the prompt in
            ' sMainForm_Closing, which handles the same close first; only a False value resets the
            ' host window's graph, TempsetFlg and child-form state.
            If closeFlag Then

            Else

                MDI_hostForm.graph_False()

                TempsetFlg = 0

                MDI_hostForm.bLoadFormChild = False
                MDI_hostForm.NewForm_True()

            End If
        End If
    End Sub
   
    Private Sub sMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.DesktopLocation = New Point(0, 0)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        ' sMainForm_Closing sets closeFlag again before each close goes on to FormClosing.
        closeFlag = True

        gCommInitFlag = False

    End Sub

    ''' <summary>
    ''' Keeps the table at pbRows rows after the user removes one. The remaining rows, already
    ''' shifted up by the grid, are copied into mainData and GlobalData, and then one default row is
    ''' appended at the bottom. E.g. deleting row 5 of 100 moves rows 6 to 99 up to 5 to 98, copies
    ''' rows 0 to 98, and rebuilds row 99.
    ''' </summary>
    Private Sub SettingTBL_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles SettingTBL.UserDeletedRow
        Dim i As Integer
        Dim j As Integer

        pbRows -= 1
        gTablRows = pbRows
        Try
            'データ選別
            gTablRows = pbRows
            For i = 0 To gTablRows - 1
                For j = 0 To 16
                    mainData(i, j) = CStr(SettingTBL.Rows(i).Cells(j).Value)
                    GlobalData(i, j) = mainData(i, j)
                Next j
            Next i
            ' Row gTablRows (99 in the example) briefly holds the " - " marker; the appended row
            ' overwrites it below.
            mainData(gTablRows, 0) = " - "
            GlobalData(gTablRows, 0) = mainData(gTablRows, 0)

            '行数追加
            SettingTBL.Rows.Add(1)
            pbRows += 1

            gTablRows = pbRows

            ' pbCols - 4 is 13, so columns 0 to 13 get "-"; columns pbCols - 3 to pbCols - 1 (14
            ' to 16) then get "A", "0", "0".
            For j = 0 To pbCols - 4
                mainData(pbRows - 1, j) = "-"
                SettingTBL.Rows(pbRows - 1).Cells(j).Value = mainData(pbRows - 1, j)
            Next j
            mainData(pbRows - 1, pbCols - 3) = "A"
            mainData(pbRows - 1, pbCols - 2) = "0"
            mainData(pbRows - 1, pbCols - 1) = "0"
            For j = 0 To pbCols - 1
                SettingTBL.Rows(pbRows - 1).Cells(j).Value = mainData(pbRows - 1, j)
                GlobalData(pbRows - 1, j) = mainData(pbRows - 1, j)
            Next j
            ' Row pbRows of mainData, one past the last grid row, again holds the "-" marker, as
            ' after SettingTable_cls.
            mainData(gTablRows, 0) = "-"
            SettingTBL.Rows(pbRows - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Catch ex As Exception
            MessageBox.Show(Err.Description, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub sMainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation shows the host window's table-editing menus and hides its graph file
        ' menu.
        With MDI_hostForm
            .graphFileMenu.Visible = False
            .FileMenu.Visible = True
            .電気炉pToolStripMenuItem.Visible = True
            .編集EToolStripMenuItem.Visible = True
            .GurafuToolStripMenuItem.Visible = True
            .HelpMenu.Visible = True
        End With
    End Sub
    Private Sub txtPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPattern.Click
        ' cursolflg 0 stops SettingTBL_LostFocus from setting cellFlag once focus has moved to the
        ' text box.
        cursolflg = 0
        txtPattern.CharacterCasing = CharacterCasing.Upper

        ' Clearing the grid's current cell ends any cell edit before typing starts in the pattern
        ' box.
        SettingTBL.CurrentCell = Nothing

    End Sub

    Private Sub txtPattern_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPattern.KeyPress

        txtPattern.CharacterCasing = CharacterCasing.Upper

        SettingTBL.CurrentCell = Nothing

        ' Characters that take more than one byte in Shift_JIS, such as full-width letters, are
        ' rejected.
        Dim i As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(New Char() {e.KeyChar})
        If 1 < i Then
            e.Handled = True
        End If

        ' These punctuation marks are rejected as well; letters appear in upper case through
        ' CharacterCasing.
        If e.KeyChar = "!"c Or e.KeyChar = "#"c Or e.KeyChar = "$"c Or e.KeyChar = "%"c Or
         e.KeyChar = "&"c Or e.KeyChar = "'"c Or e.KeyChar = "("c Or e.KeyChar = ")"c Or
         e.KeyChar = "^"c Or e.KeyChar = "\"c Or e.KeyChar = "|"c Or e.KeyChar = "@"c Or
         e.KeyChar = "`"c Or e.KeyChar = "["c Or e.KeyChar = "{"c Or e.KeyChar = ";"c Or
         e.KeyChar = "]"c Or e.KeyChar = "}"c Or e.KeyChar = ","c Or e.KeyChar = "?"c Or
         e.KeyChar = "_"c Or e.KeyChar = """"c Or e.KeyChar = "*"c Then

            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Writes into CurrentCell, so a current cell must exist; the spaces in " A " and " 0 " are
    ''' kept in the grid and copied into mainData by the caller.
    ''' </summary>
    Private Sub txtConversion(ByVal mcol As Integer)
        If mcol < 14 Then
            SettingTBL.CurrentCell.Value = "-"
        ElseIf mcol = 14 Then
            SettingTBL.CurrentCell.Value = " A "
        ElseIf mcol >= 15 Then
            SettingTBL.CurrentCell.Value = " 0 "
        End If
    End Sub
    ''' <summary>
    ''' Gives the same column defaults as txtConversion but without padding, written to row i,
    ''' column j; Timer1 uses it.
    ''' </summary>
    Private Sub txtConversion2(ByVal i As Integer, ByVal j As Integer)
        If j < 14 Then
            SettingTBL.Rows(i).Cells(j).Value = "-"
        ElseIf j = 14 Then
            SettingTBL.Rows(i).Cells(j).Value = "A"
        ElseIf j >= 15 Then
            SettingTBL.Rows(i).Cells(j).Value = "0"
        End If
    End Sub


    ''' <summary>
    ''' One-shot: armed by the Delete key, it scans every cell and replaces each one holding the ""
    ''' instance with its column default, copies the result to mainData, and then disables itself.
    ''' Is compares references, so a cell matches only when it holds that same string instance.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        Dim j As Integer
        Try
            With SettingTBL
                For i = 0 To pbRows - 1
                    For j = 0 To pbCols - 1
                        If .Rows(i).Cells(j).Value Is "" Then
                            txtConversion2(i, j)
                            mainData(i, j) = CStr(.Rows(i).Cells(j).Value)
                        End If
                    Next j
                Next i
            End With
            Timer1.Enabled = False

        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(ex.Message, "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

 
    ''' <summary>
    ''' One-shot, armed after each handled cell edit. Row 0 counts as complete when columns 0 and 1
    ''' both hold something other than "" and "-" (compared by reference, as in Timer1). USFlg,
    ''' runFlg, StaRFlg, Sta1Flg, Sta2Flg and csvFlg then select one host method: Rec_graph_True,
    ''' Mov_graph_True, Mov_T1G_True, Mov_T2G_True or graph_False.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick


        '自動記録中の処理
        If SettingTBL.Rows(0).Cells(0).Value IsNot "" And
           SettingTBL.Rows(0).Cells(0).Value IsNot "-" And
           SettingTBL.Rows(0).Cells(1).Value IsNot "" And
           SettingTBL.Rows(0).Cells(1).Value IsNot "-" Then
            '設定完了チェック ok
            If USFlg = False Then

                ' With USFlg False and runFlg set, StaRFlg alone decides: False calls
                ' Rec_graph_True and True calls graph_False.
                If runFlg Then  '自動記録中
                    If Not StaRFlg Then
                        MDI_hostForm.Rec_graph_True() 'AutoRecoard
                    ElseIf StaRFlg Then
                        MDI_hostForm.graph_False()  'AutoRecoard
                    End If
                Else

                    ' Otherwise the Sta1Flg/Sta2Flg pair decides: only Sta1 gives Mov_T2G_True,
                    ' only Sta2 gives Mov_T1G_True, neither gives Mov_graph_True, and both give
                    ' graph_False.
                    If Sta1Flg And Not Sta2Flg Then
                        MDI_hostForm.Mov_T2G_True()
                    ElseIf Sta2Flg And Not Sta1Flg Then
                        MDI_hostForm.Mov_T1G_True()
                    ElseIf Not Sta1Flg And Not Sta2Flg Then
                        MDI_hostForm.Mov_graph_True()
                    ElseIf Sta1Flg And Sta2Flg Then
                        MDI_hostForm.graph_False()
                    End If
                End If
            Else  '緊急停止OK
                ' With USFlg True the checks run in order; when Sta1Flg, Sta2Flg and StaRFlg are
                ' all set, no branch matches and nothing is called.
                If Not Sta1Flg And Not Sta2Flg And StaRFlg Then
                    MDI_hostForm.graph_False()
                ElseIf Not Sta1Flg And Not Sta2Flg And Not StaRFlg Then
                    ' With no Sta flags set, runFlg selects Rec_graph_True; otherwise
                    ' Mov_graph_True is called, because USFlg is True on this path.
                    If runFlg Then
                        MDI_hostForm.Rec_graph_True() ' AutoRecoard

                    ElseIf csvFlg Or USFlg Then 'ファイル読み込み完了状態です。
                        MDI_hostForm.Mov_graph_True()
                    ElseIf runFlg = False And csvFlg = False And USFlg = False Then
                        MDI_hostForm.graph_False()

                    End If
                ElseIf Sta1Flg And Not Sta2Flg Then
                    MDI_hostForm.Mov_T2G_True()
                ElseIf Sta2Flg And Not Sta1Flg Then
                    MDI_hostForm.Mov_T1G_True()

                ElseIf Sta1Flg And Sta2Flg And Not StaRFlg Then
                    MDI_hostForm.graph_False()

                End If
            End If

        ElseIf (SettingTBL.Rows(0).Cells(0).Value Is "" Or
                SettingTBL.Rows(0).Cells(0).Value Is "-") And
               (SettingTBL.Rows(0).Cells(1).Value Is "" Or
                SettingTBL.Rows(0).Cells(1).Value Is "-") Then

            ' If either of the first two row-0 cells is "" or "-", one of these three branches
            ' calls graph_False.
            MDI_hostForm.graph_False()
        ElseIf SettingTBL.Rows(0).Cells(0).Value Is "" Or
             SettingTBL.Rows(0).Cells(0).Value Is "-" Then
            MDI_hostForm.graph_False()
        ElseIf SettingTBL.Rows(0).Cells(1).Value Is "" Or
             SettingTBL.Rows(0).Cells(1).Value Is "-" Then

            MDI_hostForm.graph_False()

        End If
        ' Disabling the timer makes each arming run this check once.
        Timer2.Enabled = False
    End Sub

    Private Sub SettingTBL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingTBL.TextChanged
        cellFlag = True
    End Sub

    Private Sub SettingTBL_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles SettingTBL.CellBeginEdit
        ' Marks an edit as started; Cell_editdo finishes both flags, and CellValueChanged restores
        ' only bEditOK.
        bEditOK = False
        bEditDo = True
    End Sub

    Private Sub txtPattern_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPattern.TextChanged
        ' patxt follows every change to txtPattern, including the clearing done by
        ' SettingTable_cls.
        patxt = txtPattern.Text
    End Sub

    ''' <summary>
    ''' Runs before FormClosing for the same close and sets closeFlag for it. mainData(0, 0) is "-"
    ''' on a fresh or reformatted table, so such a table closes without a prompt; any other value
    ''' asks before the data is cleared.
    ''' </summary>
    Private Sub sMainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim n As DialogResult
        Try
            If MDI_hostForm.RecordFlg = True Then
                e.Cancel = True

            Else
                If mainData(0, 0) <> "-" Then

                    ' Yes clears the table through SettingTable_doFormat and lets FormClosing
                    ' reset the host window; No cancels the close and keeps closeFlag True.
                    n = MessageBox.Show("データが消えます。よろしいですか", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If n = DialogResult.Yes Then
                        SettingTable_doFormat()
                        closeFlag = False
                    Else
                        e.Cancel = True
                        closeFlag = True
                    End If
                Else
                    closeFlag = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
