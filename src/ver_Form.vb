''' <summary>
''' Shows a version dialog: on load, Label1's designer text gets Module1.TypeName before it and
''' Module1.Version after it, and Button1 closes the form.
''' </summary>
Public Class ver_Form

    Private Sub ver_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Module1.TypeName & Label1.Text & Module1.Version
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
