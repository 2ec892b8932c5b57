''' <summary>
''' Checks that menu enabling follows the program table. EnterCell fills cells through the grid's
''' own click and edit path; other test classes use it to build tables too.
''' </summary>
Public Class MenuStateTests
    ''' <summary>Types a value into a cell of the program table as a user does.</summary>
    Friend Shared Sub EnterCell(row As Integer, col As Integer, text As String)
        Dim grid = UI.Host.cFormChild1.SettingTBL
        grid.CurrentCell = grid(col, row)
        ' OnMouseClick is protected, so it is invoked by reflection to run the grid's click
        ' handling before the edit, as a real click would.
        Dim click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        click.Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' Committing through EndEdit, not by setting the cell value, runs the grid's edit
        ' handlers; the pump lets their menu updates happen.
        grid.EndEdit()
        UI.Pump(300)
    End Sub

    ''' <summary>Idle menus at start; the trend menus follow the table; closing with data asks, and No keeps the window.</summary>
    <Fact>
    Public Sub MenusFollowTheProgramState()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   UI.Pump(500)
                   Assert.False(host.運転開始ToolStripMenuItem.Enabled)
                   Assert.False(host.運転停止ToolStripMenuItem.Enabled)
                   Assert.False(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Assert.False(host.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled)
                   Assert.False(host.TestToolStripMenuItem.Enabled)
                   Assert.False(host.データ読込ToolStripMenuItem.Enabled)
                   Assert.False(host.graphFileMenu.Visible)

                   ' A set point and a time in row 0 are enough to enable both trend menus, while
                   ' Test stays off.
                   EnterCell(0, 0, "100")
                   EnterCell(0, 1, "100")
                   Assert.True(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Assert.True(host.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled)
                   Assert.False(host.TestToolStripMenuItem.Enabled)

                   Dim asked = 0
                   Dim answerNo As Action(Of Form) = Sub(f)
                                                         asked += 1
                                                         f.DialogResult = DialogResult.No
                                                     End Sub
                   ' Closing with data in the table must ask exactly once, and No must cancel the
                   ' close.
                   UI.OnNextDialog(answerNo)
                   host.Close()
                   UI.Pump(300)
                   Assert.Equal(1, asked)
                   Assert.True(host.Visible)
                   Assert.False(host.IsDisposed)
               End Sub)
    End Sub
End Class
