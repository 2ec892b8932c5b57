Public Class ver_Form

    Private Sub ver_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "ZENTEDEX-75Plus 通信ｿﾌﾄ" & Label1.Text & "1.0.0"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
