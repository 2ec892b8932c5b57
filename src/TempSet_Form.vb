Option Strict On
Option Explicit On
Partial Public Class TempSet_Form

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub TempSet_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Temptxt.Text = "20"
    End Sub

    Private Sub OKbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKbtn.Click

        If IsNumeric(Temptxt.Text) Then
            Dim i As Integer
            ' Typed input is held to four digits by MaxLength and the KeyPress filter, so the
            ' value here is at most 9999. Pasted text passes the filter: anything that is not a
            ' number gets the message below.
            i = CInt(Temptxt.Text)
            If i > SetValueMax Then
                MessageBox.Show("最大温度を超えています", "エラー", MessageBoxButtons.OK)
                Temptxt.Text = "20"
            Else
                Tempset = CInt(Temptxt.Text)
                ' TempsetFlg 1 opens GForm and 2 opens SGForm; any other value only closes the
                ' dialog.
                If TempsetFlg = 1 Then
                    Call MDI_hostForm.GForm()
                ElseIf TempsetFlg = 2 Then
                    Call MDI_hostForm.SGForm()
                End If
                Me.Close()
            End If
        Else
            MessageBox.Show("数値が入力されていません", "エラー", MessageBoxButtons.OK)
            Temptxt.Text = "20"
        End If

    End Sub

    Private Sub Canbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Canbtn.Click
        ' Cancel still opens the graph, starting at the same 20 that Load puts in the box.
        Tempset = 20
        If TempsetFlg = 1 Then
            Call MDI_hostForm.GForm()
        ElseIf TempsetFlg = 2 Then
            Call MDI_hostForm.SGForm()
        End If
        Me.Close()
    End Sub

    Private Sub Temptxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Temptxt.KeyPress
        '入力できるのは0-9,backspace 以外は無効
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso _
           e.KeyChar <> ControlChars.Back Then
            ' Handling the key drops it, so only 0-9 and Backspace reach the box.
            e.Handled = True
        End If
    End Sub

    Private Sub TempSet_Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub
End Class
