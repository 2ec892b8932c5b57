Imports System.Linq

''' <summary>The table editor's 編集 and ファイル items on the program's own table (sMainForm).</summary>
Public Class TableEditTests
    ''' <summary>The 17 values of a table row, joined.</summary>
    Private Shared Function RowText(grid As DataGridView, row As Integer) As String
        Return String.Join(" ", Enumerable.Range(0, 17).Select(Function(c) CStr(grid(c, row).Value)))
    End Function

    ''' <summary>行の挿入 puts a blank row at the selected row, wherever the current cell is, which keeps its value; the table
    ''' saves with the blank row; 行削除 removes the selected row and appends a blank one.</summary>
    <Fact>
    Public Sub InsertAndDeleteActOnTheSelectedRow()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   ChartTests.LoadTable("100,0:10", "200,0:20", "300,0:30")
                   Dim grid = host.cFormChild1.SettingTBL
                   Dim typed = Enumerable.Range(0, 3).Select(Function(r) RowText(grid, r)).ToArray()
                   Dim blank = RowText(grid, 3)
                   ' The current cell stays in row 02's time, where the typing ended; a click on the row header, as
                   ' a user selects the row, arms the formatting of the next edit.
                   grid.ClearSelection()
                   grid.Rows(1).Selected = True
                   GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                   host.行の挿入ToolStripMenuItem.PerformClick()
                   Assert.Equal({typed(0), blank, typed(1), typed(2)}, Enumerable.Range(0, 4).Select(Function(r) RowText(grid, r)))
                   Assert.Equal(100, grid.Rows.Count)

                   grid.ClearSelection()
                   grid.Rows(1).Selected = True
                   host.行削除ToolStripMenuItem.PerformClick()
                   Assert.Equal({typed(0), typed(1), typed(2), blank}, Enumerable.Range(0, 4).Select(Function(r) RowText(grid, r)))
                   Assert.Equal(100, grid.Rows.Count)
                   Assert.Equal(blank, RowText(grid, 99))

                   ' Saved before it is filled, an inserted row keeps the rows after it in the file.
                   grid.ClearSelection()
                   grid.Rows(1).Selected = True
                   host.行の挿入ToolStripMenuItem.PerformClick()
                   Dim csv = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
                   UI.OnNextDialog(OpenFileTests.FileDialog(csv))
                   host.SaveAsToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   Dim lines = File.ReadAllLines(csv)
                   File.Delete(csv)
                   Assert.Equal("4,17", lines(0))
                   Assert.StartsWith("03,300,0:30,", lines(6))
               End Sub)
    End Sub

    ''' <summary>A setpoint cleared by editing blanks its row for the trend too: trend 1 still draws the VAC lane of row 00
    ''' (on at 0:10: off level y 35 from x 30, on level y 21 from x 52).</summary>
    <Fact>
    Public Sub ClearedSetpointLeavesTheOtherRowsToTheTrend()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   ChartTests.LoadTable("100,1:00", "500,2:00", "300,0:30")
                   MenuStateTests.EnterCell(0, 2, "0:10")
                   MenuStateTests.EnterCell(2, 0, "")
                   Assert.Equal(RowText(host.cFormChild1.SettingTBL, 3), RowText(host.cFormChild1.SettingTBL, 2))
                   Dim fm = ChartTests.OpenTrend1()
                   Try
                       Dim low = CType(fm.LowPic.Image, Bitmap)
                       Assert.True(ChartTests.Drawn(low, 40, 35, Color.DarkCyan) AndAlso ChartTests.Drawn(low, 100, 21, Color.DarkCyan))
                   Finally
                       ChartTests.CloseTrend1(fm)
                   End Try
               End Sub)
    End Sub

    ''' <summary>編集画面の終了 on a table with data asks; No keeps the table in the host's hands, so the next try asks again and Yes closes it.</summary>
    <Fact>
    Public Sub ExitAsksAgainAfterNo()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   ChartTests.LoadTable("100,1:00")
                   Dim table = host.cFormChild1
                   Dim answers As New List(Of DialogResult)({DialogResult.No, DialogResult.Yes})
                   For Each answer In answers.ToArray()
                       UI.OnNextDialog(Sub(f)
                                           answers.Remove(answer)
                                           f.DialogResult = answer
                                       End Sub)
                       host.sMainExitToolStripMenuItem.PerformClick()
                       UI.Pump(300)
                       If answer = DialogResult.No Then Assert.Same(table, host.cFormChild1)
                   Next
                   Assert.Empty(answers)
                   Assert.Null(host.cFormChild1)
                   Assert.True(table.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>全てクリア after a cell edit and a click on the pattern box empties the table with no message.</summary>
    <Fact>
    Public Sub ClearAfterThePatternBoxEmptiesTheTable()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   ChartTests.LoadTable("300,0:30")
                   Dim table = host.cFormChild1
                   Dim blank = RowText(table.SettingTBL, 1)
                   ' The click on the pattern box takes the focus from the grid.
                   table.SettingTBL.Focus()
                   table.txtPattern.Focus()
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(table.txtPattern, {EventArgs.Empty})
                   table.txtPattern.Text = "B2"
                   Dim message As String = Nothing
                   Dim watch = UI.OnNextDialog(Sub(f)
                                                   message = f.Text
                                                   f.DialogResult = DialogResult.OK
                                               End Sub)
                   host.全てクリアToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   watch.Dispose()
                   Assert.Null(message)
                   Assert.Equal(blank, RowText(table.SettingTBL, 0))
                   Assert.Equal("", table.txtPattern.Text)
               End Sub)
    End Sub
End Class
