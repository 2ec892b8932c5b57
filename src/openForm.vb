Public Class openForm

    ''' <summary>
    ''' The dialog is closed first, then the host opens the chosen kind of file: 1 a program file,
    ''' 2 a run-record file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        If RadioButton1.Checked Then
            MDI_hostForm.RadioButn_openFile(1)  'プログラムファイル
        Else
            MDI_hostForm.RadioButn_openFile(2)  '運転記録ファイル
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
