<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TempSet_Form
    Inherits System.Windows.Forms.Form

    ' フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Friend WithEvents OKbtn As System.Windows.Forms.Button
    Friend WithEvents Canbtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Temptxt As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OKbtn = New System.Windows.Forms.Button
        Me.Canbtn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Temptxt = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'OKbtn
        '
        Me.OKbtn.Location = New System.Drawing.Point(180, 10)
        Me.OKbtn.Name = "OKbtn"
        Me.OKbtn.Size = New System.Drawing.Size(75, 23)
        Me.OKbtn.TabIndex = 0
        Me.OKbtn.Text = "OK"
        Me.OKbtn.UseVisualStyleBackColor = True
        '
        'Canbtn
        '
        Me.Canbtn.Location = New System.Drawing.Point(180, 35)
        Me.Canbtn.Name = "Canbtn"
        Me.Canbtn.Size = New System.Drawing.Size(75, 23)
        Me.Canbtn.TabIndex = 1
        Me.Canbtn.Text = "キャンセル"
        Me.Canbtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 36)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "電気炉と通信できません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "開始温度を入力してください。"
        '
        'Temptxt
        '
        Me.Temptxt.Location = New System.Drawing.Point(11, 75)
        Me.Temptxt.MaxLength = 4
        Me.Temptxt.Name = "Temptxt"
        Me.Temptxt.Size = New System.Drawing.Size(244, 19)
        Me.Temptxt.TabIndex = 3
        '
        'TempSet_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(266, 102)
        Me.Controls.Add(Me.Temptxt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Canbtn)
        Me.Controls.Add(Me.OKbtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TempSet_Form"
        Me.Text = "ﾄﾚﾝﾄﾞ開始温度入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
