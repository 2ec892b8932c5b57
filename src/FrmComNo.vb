Imports System.IO.Ports

Public Class FrmComNo

    ''' <summary>
    ''' 表示のたびに利用可能なシリアルポート名を一覧にし、現在のポート(GetPortNo)を選んでおく
    ''' </summary>
    Private Sub FrmComNo_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The list is rebuilt on each show, so ports attached since the last show appear; hiding
        ' returns early.
        If Not Me.Visible Then Exit Sub
        With CmbPort
            .Items.Clear()
            .Items.AddRange(SerialPort.GetPortNames())
            .SelectedItem = MDI_hostForm.GetPortNo()
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' 選択したポートをメインフォームへ渡す
        If CmbPort.SelectedIndex >= 0 Then
            MDI_hostForm.SetPortNo(CmbPort.Text)
        End If
        ' Setting DialogResult ends ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
