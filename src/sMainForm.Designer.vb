<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sMainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sMainForm))
        Me.SettingTBL = New System.Windows.Forms.DataGridView
        Me.RefTemp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Time = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VACon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VACoff = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RELon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RELoff = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GAS1on = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GAS2on = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GAS2off = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EV1on = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EV1off = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EV2on = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EV2off = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_PID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_SS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Buz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtPattern = New System.Windows.Forms.TextBox
        Me.labPattern = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SettingTBL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SettingTBL
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SettingTBL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SettingTBL.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.SettingTBL.ColumnHeadersHeight = 40
        Me.SettingTBL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RefTemp, Me.Time, Me.VACon, Me.VACoff, Me.RELon, Me.RELoff, Me.GAS1on, Me.Column2, Me.GAS2on, Me.GAS2off, Me.EV1on, Me.EV1off, Me.EV2on, Me.EV2off, Me.Col_PID, Me.Col_SS, Me.Col_Buz})
        Me.SettingTBL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SettingTBL.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.SettingTBL.Location = New System.Drawing.Point(12, 26)
        Me.SettingTBL.Name = "SettingTBL"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SettingTBL.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.SettingTBL.RowHeadersWidth = 32
        Me.SettingTBL.RowTemplate.Height = 21
        Me.SettingTBL.Size = New System.Drawing.Size(1282, 692)
        Me.SettingTBL.TabIndex = 3
        '
        'RefTemp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RefTemp.DefaultCellStyle = DataGridViewCellStyle4
        Me.RefTemp.HeaderText = "SP(℃)"
        Me.RefTemp.MaxInputLength = 4
        Me.RefTemp.Name = "RefTemp"
        Me.RefTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RefTemp.ToolTipText = "設定温度"
        Me.RefTemp.Width = 60
        '
        'Time
        '
        Me.Time.HeaderText = "TIM(h:m)"
        Me.Time.MaxInputLength = 5
        Me.Time.Name = "Time"
        Me.Time.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Time.ToolTipText = "運転時間"
        Me.Time.Width = 60
        '
        'VACon
        '
        Me.VACon.HeaderText = "VACon(h:m)"
        Me.VACon.MaxInputLength = 5
        Me.VACon.Name = "VACon"
        Me.VACon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.VACon.ToolTipText = "真空ポンプON"
        Me.VACon.Width = 80
        '
        'VACoff
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VACoff.DefaultCellStyle = DataGridViewCellStyle5
        Me.VACoff.HeaderText = "VACoff(h:m)"
        Me.VACoff.MaxInputLength = 5
        Me.VACoff.Name = "VACoff"
        Me.VACoff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.VACoff.ToolTipText = "真空ポンプOFF"
        Me.VACoff.Width = 80
        '
        'RELon
        '
        Me.RELon.HeaderText = "RELon(h:m)"
        Me.RELon.MaxInputLength = 5
        Me.RELon.Name = "RELon"
        Me.RELon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RELon.ToolTipText = "大気解放ON"
        Me.RELon.Width = 80
        '
        'RELoff
        '
        Me.RELoff.HeaderText = "RELoff(h:m)"
        Me.RELoff.MaxInputLength = 5
        Me.RELoff.Name = "RELoff"
        Me.RELoff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RELoff.ToolTipText = "大気解放OFF"
        Me.RELoff.Width = 80
        '
        'GAS1on
        '
        Me.GAS1on.HeaderText = "GAS1on(h:m)"
        Me.GAS1on.MaxInputLength = 5
        Me.GAS1on.Name = "GAS1on"
        Me.GAS1on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GAS1on.ToolTipText = "ガス1導入ON"
        Me.GAS1on.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "GAS1off(h:m)"
        Me.Column2.MaxInputLength = 5
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "ガス1導入OFF"
        Me.Column2.Width = 80
        '
        'GAS2on
        '
        Me.GAS2on.HeaderText = "GAS2on(h:m)"
        Me.GAS2on.MaxInputLength = 5
        Me.GAS2on.Name = "GAS2on"
        Me.GAS2on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GAS2on.ToolTipText = "ガス2導入ON"
        Me.GAS2on.Width = 80
        '
        'GAS2off
        '
        Me.GAS2off.HeaderText = "GAS2off(h:m)"
        Me.GAS2off.MaxInputLength = 5
        Me.GAS2off.Name = "GAS2off"
        Me.GAS2off.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GAS2off.ToolTipText = "ガス2導入OFF"
        Me.GAS2off.Width = 80
        '
        'EV1on
        '
        Me.EV1on.HeaderText = "EV1on(h:m)"
        Me.EV1on.MaxInputLength = 5
        Me.EV1on.Name = "EV1on"
        Me.EV1on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EV1on.ToolTipText = "イベント1出力ON"
        Me.EV1on.Width = 80
        '
        'EV1off
        '
        Me.EV1off.HeaderText = "EV1off(h:m)"
        Me.EV1off.MaxInputLength = 5
        Me.EV1off.Name = "EV1off"
        Me.EV1off.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EV1off.ToolTipText = "イベント1出力OFF"
        Me.EV1off.Width = 80
        '
        'EV2on
        '
        Me.EV2on.HeaderText = "EV2on(h:m)"
        Me.EV2on.MaxInputLength = 5
        Me.EV2on.Name = "EV2on"
        Me.EV2on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EV2on.ToolTipText = "イベント2出力ON"
        Me.EV2on.Width = 80
        '
        'EV2off
        '
        Me.EV2off.HeaderText = "EV2off(h:m)"
        Me.EV2off.MaxInputLength = 5
        Me.EV2off.Name = "EV2off"
        Me.EV2off.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EV2off.ToolTipText = "イベント2出力OFF"
        Me.EV2off.Width = 80
        '
        'Col_PID
        '
        Me.Col_PID.HeaderText = "PID"
        Me.Col_PID.MaxInputLength = 1
        Me.Col_PID.Name = "Col_PID"
        Me.Col_PID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_PID.ToolTipText = "PID組"
        Me.Col_PID.Width = 50
        '
        'Col_SS
        '
        Me.Col_SS.HeaderText = "S.S(℃) "
        Me.Col_SS.MaxInputLength = 2
        Me.Col_SS.Name = "Col_SS"
        Me.Col_SS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_SS.ToolTipText = "ソークストップ"
        Me.Col_SS.Width = 50
        '
        'Col_Buz
        '
        Me.Col_Buz.HeaderText = "BUZ"
        Me.Col_Buz.MaxInputLength = 1
        Me.Col_Buz.Name = "Col_Buz"
        Me.Col_Buz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Buz.ToolTipText = "ブザー音"
        Me.Col_Buz.Width = 50
        '
        'Timer1
        '
        '
        'txtPattern
        '
        Me.txtPattern.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtPattern.Location = New System.Drawing.Point(70, 4)
        Me.txtPattern.MaxLength = 16
        Me.txtPattern.Name = "txtPattern"
        Me.txtPattern.Size = New System.Drawing.Size(154, 19)
        Me.txtPattern.TabIndex = 8
        '
        'labPattern
        '
        Me.labPattern.AutoSize = True
        Me.labPattern.Location = New System.Drawing.Point(13, 7)
        Me.labPattern.Name = "labPattern"
        Me.labPattern.Size = New System.Drawing.Size(54, 12)
        Me.labPattern.TabIndex = 9
        Me.labPattern.Text = "パターン名"
        '
        'Timer2
        '
        '
        'sMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1306, 731)
        Me.Controls.Add(Me.labPattern)
        Me.Controls.Add(Me.txtPattern)
        Me.Controls.Add(Me.SettingTBL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sMainForm"
        Me.Text = "Form2"
        CType(Me.SettingTBL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SettingTBL As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtPattern As System.Windows.Forms.TextBox
    Friend WithEvents labPattern As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents RefTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VACon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VACoff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RELon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RELoff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GAS1on As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GAS2on As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GAS2off As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EV1on As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EV1off As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EV2on As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EV2off As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Buz As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
