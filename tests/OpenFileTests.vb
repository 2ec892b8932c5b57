Imports System.Linq
Imports winAppZENTEDEX.Module1
Imports winAppZENTEDEX.GraphicModule

Public Class OpenFileTests
    ''' <summary>Answers the next dialogs in turn; each answer's action may open the next one.</summary>
    Private Shared Sub Answer(ParamArray handlers() As Action(Of Form))
        If handlers.Length = 0 Then Return
        UI.OnNextDialog(Sub(d)
                            Answer(handlers.Skip(1).ToArray())
                            handlers(0)(d)
                        End Sub)
    End Sub

    ''' <summary>An Open/Save file dialog answered through its own file-name box and OK button, or Cancel when name is Nothing.</summary>
    Friend Shared Function FileDialog(name As String) As Action(Of Form)
        Return Sub(d)
                   If name Is Nothing Then
                       CType(d.CancelButton, Button).PerformClick()
                       Return
                   End If
                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = name
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>openForm with one of its radio buttons chosen, then OK.</summary>
    Private Shared Function OpenDialog(runRecord As Boolean) As Action(Of Form)
        Return Sub(d)
                   Dim o = CType(d, openForm)
                   o.RadioButton1.Checked = Not runRecord
                   o.RadioButton2.Checked = runRecord
                   o.Button1.PerformClick()
               End Sub
    End Function

    Private Shared Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(d) d.DialogResult = result
    End Function

    ''' <summary>The pattern name and the first four rows, as the grid and mainData hold them.</summary>
    Private Shared Function Table() As String
        Dim grid = UI.Host.cFormChild1.SettingTBL
        Dim s = UI.Host.cFormChild1.txtPattern.Text
        For r = 0 To 3
            For c = 0 To 16
                s &= "|" & CStr(grid(c, r).Value) & "=" & mainData(r, c)
            Next
        Next
        Return s
    End Function

    ''' <summary>Leaves the host idle: empty table, no file, graph and link menus off (closing a table turns the latter on).</summary>
    Friend Shared Sub Idle()
        UI.Host.全てクリアToolStripMenuItem.PerformClick()
        UI.Host.recDataFileName = ""
        UI.Host.recPlayFileName = ""
        csvFlg = False
        runFlg = False
        UI.Host.graph_False()
        UI.Host.Tuusin_setudan()
        UI.Pump(300)
    End Sub

    ''' <summary>
    ''' A hand-entered table saved with Save As comes back cell for cell through File > Open and through the toolbar's
    ''' Open button and openForm (asking first, as the table then holds data); the toolbar's Save overwrites the file.
    ''' </summary>
    <Fact>
    Public Sub ProgramFileRoundTrip()
        Dim dir = Path.Combine(Path.GetTempPath(), "zentedex-open-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim csv = Path.Combine(dir, "prog.csv")
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Idle()
                   For Each cell In {"0,0,800", "0,1,1:30", "0,2,0:10", "0,3,1:00", "0,14,3", "0,15,5", "0,16,2",
                                     "1,0,900", "1,1,2:00", "2,0,500", "2,1,0:45", "2,12,0:05"}
                       Dim p = cell.Split(","c)
                       MenuStateTests.EnterCell(CInt(p(0)), CInt(p(1)), p(2))
                   Next
                   host.cFormChild1.txtPattern.Text = "ABC"
                   Dim entered = Table()
                   Answer(FileDialog(csv))
                   host.SaveAsToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   Assert.Equal("3,17", File.ReadAllLines(csv)(0))

                   Idle()
                   Answer(FileDialog(csv))
                   host.プログラムファイルToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   Assert.Equal(entered, Table())
                   Assert.Equal("prog.csv", host.cFormChild1.Text)
                   Assert.Equal(csv, host.recDataFileName)
                   Assert.Equal("", host.recPlayFileName)
                   Assert.True(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Assert.False(host.TestToolStripMenuItem.Enabled)

                   MenuStateTests.EnterCell(2, 0, "600")
                   Dim asked = 0
                   Answer(OpenDialog(False), Sub(d)
                                                 asked += 1
                                                 d.DialogResult = DialogResult.Yes
                                             End Sub, FileDialog(csv))
                   host.OpenToolStripButton.PerformClick()
                   UI.Pump(300)
                   Assert.Equal(1, asked)
                   Assert.Equal(entered, Table())

                   MenuStateTests.EnterCell(2, 0, "600")
                   host.SaveToolStripButton.PerformClick()
                   UI.Pump(300)
                   Assert.StartsWith("02,600,0:45,", File.ReadAllLines(csv)(5))
                   Idle()
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' A run record in SaveFirst's layout, with the status lines a run appends, opens with its table and its records
    ''' (a line without the 11 status fields is skipped) and enables the replay menu only.
    ''' </summary>
    <Fact>
    Public Sub RunRecordOpens()
        Dim run = Path.Combine(Path.GetTempPath(), "zentedex-" & Guid.NewGuid().ToString("N") & ".run")
        Dim lines As New List(Of String) From {"100,17", "R1", "800,1:30,-,-,-,-,-,-,-,-,-,-,-,-,A,0,0", "500,0:45,-,-,-,-,-,-,-,-,-,-,-,-,4,0,1"}
        For r = 2 To 99
            lines.Add("-,-,-,-,-,-,-,-,-,-,-,-,-,-,A,0,0")
        Next
        lines.Add("設定温度,プロセス温度,SegTime,TotalTime,SS,PaTn,SEG,PID,MODE,EVout,VacOut")
        lines.Add("STX,800,25,00:00,00:00,0,01,00,10,1,1,9999")
        lines.Add("STX,26")
        lines.Add("STX,800,55,00:01,00:01,0,01,00,10,1,3,5000")
        File.WriteAllLines(run, lines, System.Text.Encoding.Default)
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Idle()
                   Answer(OpenDialog(True), FileDialog(run))
                   host.OpenToolStripButton.PerformClick()
                   UI.Pump(300)
                   Assert.Equal("R1", host.cFormChild1.txtPattern.Text)
                   Assert.Equal("500", mainData(1, 0))
                   Assert.Equal("4", CStr(host.cFormChild1.SettingTBL(14, 1).Value))
                   Assert.Equal("-", mainData(2, 0))
                   Assert.Equal(2, rec_gTableRow)
                   Assert.Equal("800|55|00:01|00:01|0|01|00|10|1|3|5000", String.Join("|", Enumerable.Range(0, 11).Select(Function(c) RecmainData(1, c))))
                   Assert.Equal(run, host.recPlayFileName)
                   Assert.Equal("", host.recDataFileName)
                   Assert.True(host.TestToolStripMenuItem.Enabled)
                   Assert.False(host.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled)
                   Assert.True(runFlg)
                   Idle()
               End Sub)
        File.Delete(run)
    End Sub

    ''' <summary>Cancelling openForm, answering No, cancelling the file dialog and opening while recording change nothing.</summary>
    <Fact>
    Public Sub CancelOrRecordingChangesNothing()
        UI.Run(Sub()
                   Dim host = UI.Start()
                   Idle()
                   MenuStateTests.EnterCell(0, 0, "700")
                   Dim before = Table()
                   Dim child = host.cFormChild1
                   Answer(Sub(d) CType(d, openForm).Button2.PerformClick())
                   host.OpenToolStripButton.PerformClick()
                   Answer(Reply(DialogResult.No))
                   host.プログラムファイルToolStripMenuItem.PerformClick()
                   Answer(Reply(DialogResult.Yes), FileDialog(Nothing))
                   host.運転記録ファイルToolStripMenuItem.PerformClick()
                   Dim refused = 0
                   Answer(Sub(d)
                              refused += 1
                              d.DialogResult = DialogResult.OK
                          End Sub)
                   host.RecordFlg = True
                   host.プログラムファイルToolStripMenuItem.PerformClick()
                   host.RecordFlg = False
                   UI.Pump(300)
                   Assert.Equal(1, refused)
                   Assert.Same(child, host.cFormChild1)
                   Assert.Equal(before, Table())
                   Assert.Equal("", host.recDataFileName & host.recPlayFileName)
                   Idle()
               End Sub)
    End Sub
End Class
