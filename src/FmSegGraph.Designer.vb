Partial Class FmSegGraph
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSegGraph))
        Me.Label2 = New System.Windows.Forms.Label
        Me.LbYmax = New System.Windows.Forms.Label
        Me.LbYmid = New System.Windows.Forms.Label
        Me.LbYmin = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LbXmax = New System.Windows.Forms.Label
        Me.LbXmid = New System.Windows.Forms.Label
        Me.LbXmin = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabBUZ0 = New System.Windows.Forms.Label
        Me.LabSS0 = New System.Windows.Forms.Label
        Me.LabPID0 = New System.Windows.Forms.Label
        Me.LabTIM0 = New System.Windows.Forms.Label
        Me.LabSeg0 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabBUZ1 = New System.Windows.Forms.Label
        Me.LabSS1 = New System.Windows.Forms.Label
        Me.LabPID1 = New System.Windows.Forms.Label
        Me.LabTIM1 = New System.Windows.Forms.Label
        Me.LabSeg1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabBUZ2 = New System.Windows.Forms.Label
        Me.LabSS2 = New System.Windows.Forms.Label
        Me.LabPID2 = New System.Windows.Forms.Label
        Me.LabTIM2 = New System.Windows.Forms.Label
        Me.LabSeg2 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LabBUZ3 = New System.Windows.Forms.Label
        Me.LabSS3 = New System.Windows.Forms.Label
        Me.LabPID3 = New System.Windows.Forms.Label
        Me.LabTIM3 = New System.Windows.Forms.Label
        Me.LabSeg3 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabBUZ4 = New System.Windows.Forms.Label
        Me.LabSS4 = New System.Windows.Forms.Label
        Me.LabPID4 = New System.Windows.Forms.Label
        Me.LabTIM4 = New System.Windows.Forms.Label
        Me.LabSeg4 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.LabBUZ5 = New System.Windows.Forms.Label
        Me.LabSS5 = New System.Windows.Forms.Label
        Me.LabPID5 = New System.Windows.Forms.Label
        Me.LabTIM5 = New System.Windows.Forms.Label
        Me.LabSeg5 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.LabBUZ6 = New System.Windows.Forms.Label
        Me.LabSS6 = New System.Windows.Forms.Label
        Me.LabPID6 = New System.Windows.Forms.Label
        Me.LabTIM6 = New System.Windows.Forms.Label
        Me.LabSeg6 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.LabBUZ7 = New System.Windows.Forms.Label
        Me.LabSS7 = New System.Windows.Forms.Label
        Me.LabPID7 = New System.Windows.Forms.Label
        Me.LabTIM7 = New System.Windows.Forms.Label
        Me.LabSeg7 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.LabBUZ8 = New System.Windows.Forms.Label
        Me.LabSS8 = New System.Windows.Forms.Label
        Me.LabPID8 = New System.Windows.Forms.Label
        Me.LabTIM8 = New System.Windows.Forms.Label
        Me.LabSeg8 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.LabBUZ9 = New System.Windows.Forms.Label
        Me.LabSS9 = New System.Windows.Forms.Label
        Me.LabPID9 = New System.Windows.Forms.Label
        Me.LabTIM9 = New System.Windows.Forms.Label
        Me.LabSeg9 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.LabBUZ10 = New System.Windows.Forms.Label
        Me.LabSS10 = New System.Windows.Forms.Label
        Me.LabPID10 = New System.Windows.Forms.Label
        Me.LabTIM10 = New System.Windows.Forms.Label
        Me.LabSeg10 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.LabBUZ11 = New System.Windows.Forms.Label
        Me.LabSS11 = New System.Windows.Forms.Label
        Me.LabPID11 = New System.Windows.Forms.Label
        Me.LabTIM11 = New System.Windows.Forms.Label
        Me.LabSeg11 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.LabBUZ12 = New System.Windows.Forms.Label
        Me.LabSS12 = New System.Windows.Forms.Label
        Me.LabPID12 = New System.Windows.Forms.Label
        Me.LabTIM12 = New System.Windows.Forms.Label
        Me.LabSeg12 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.LabBUZ13 = New System.Windows.Forms.Label
        Me.LabSS13 = New System.Windows.Forms.Label
        Me.LabPID13 = New System.Windows.Forms.Label
        Me.LabTIM13 = New System.Windows.Forms.Label
        Me.LabSeg13 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.LabBUZ14 = New System.Windows.Forms.Label
        Me.LabSS14 = New System.Windows.Forms.Label
        Me.LabPID14 = New System.Windows.Forms.Label
        Me.LabTIM14 = New System.Windows.Forms.Label
        Me.LabSeg14 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.LabBUZ15 = New System.Windows.Forms.Label
        Me.LabSS15 = New System.Windows.Forms.Label
        Me.LabPID15 = New System.Windows.Forms.Label
        Me.LabTIM15 = New System.Windows.Forms.Label
        Me.LabSeg15 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.LabBUZ16 = New System.Windows.Forms.Label
        Me.LabSS16 = New System.Windows.Forms.Label
        Me.LabPID16 = New System.Windows.Forms.Label
        Me.LabTIM16 = New System.Windows.Forms.Label
        Me.LabSeg16 = New System.Windows.Forms.Label
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.LabBUZ17 = New System.Windows.Forms.Label
        Me.LabSS17 = New System.Windows.Forms.Label
        Me.LabPID17 = New System.Windows.Forms.Label
        Me.LabTIM17 = New System.Windows.Forms.Label
        Me.LabSeg17 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.LabBUZ18 = New System.Windows.Forms.Label
        Me.LabSS18 = New System.Windows.Forms.Label
        Me.LabPID18 = New System.Windows.Forms.Label
        Me.LabTIM18 = New System.Windows.Forms.Label
        Me.LabSeg18 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.LabBUZ19 = New System.Windows.Forms.Label
        Me.LabSS19 = New System.Windows.Forms.Label
        Me.LabPID19 = New System.Windows.Forms.Label
        Me.LabTIM19 = New System.Windows.Forms.Label
        Me.LabSeg19 = New System.Windows.Forms.Label
        Me.CmbTime = New System.Windows.Forms.ComboBox
        Me.CmbYmax = New System.Windows.Forms.ComboBox
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.seg_5 = New System.Windows.Forms.RadioButton
        Me.seg_20 = New System.Windows.Forms.RadioButton
        Me.seg_10 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.upPict = New System.Windows.Forms.PictureBox
        Me.BtnNextSegment = New System.Windows.Forms.Button
        Me.BtnBackSegment = New System.Windows.Forms.Button
        Me.LbY4 = New System.Windows.Forms.Label
        Me.LbY3 = New System.Windows.Forms.Label
        Me.LbY2 = New System.Windows.Forms.Label
        Me.LbY1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.upPict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "温度[℃]"
        '
        'LbYmax
        '
        Me.LbYmax.Location = New System.Drawing.Point(54, 24)
        Me.LbYmax.Name = "LbYmax"
        Me.LbYmax.Size = New System.Drawing.Size(29, 12)
        Me.LbYmax.TabIndex = 12
        Me.LbYmax.Text = "1200"
        Me.LbYmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmid
        '
        Me.LbYmid.Location = New System.Drawing.Point(54, 224)
        Me.LbYmid.Name = "LbYmid"
        Me.LbYmid.Size = New System.Drawing.Size(29, 12)
        Me.LbYmid.TabIndex = 11
        Me.LbYmid.Text = "600"
        Me.LbYmid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmin
        '
        Me.LbYmin.Location = New System.Drawing.Point(54, 417)
        Me.LbYmin.Name = "LbYmin"
        Me.LbYmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbYmin.Size = New System.Drawing.Size(29, 12)
        Me.LbYmin.TabIndex = 10
        Me.LbYmin.Text = "0"
        Me.LbYmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(780, 541)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "時間"
        Me.Label1.Visible = False
        '
        'LbXmax
        '
        Me.LbXmax.AutoSize = True
        Me.LbXmax.Location = New System.Drawing.Point(753, 541)
        Me.LbXmax.Name = "LbXmax"
        Me.LbXmax.Size = New System.Drawing.Size(23, 12)
        Me.LbXmax.TabIndex = 16
        Me.LbXmax.Text = "100"
        Me.LbXmax.Visible = False
        '
        'LbXmid
        '
        Me.LbXmid.AutoSize = True
        Me.LbXmid.Location = New System.Drawing.Point(418, 541)
        Me.LbXmid.Name = "LbXmid"
        Me.LbXmid.Size = New System.Drawing.Size(17, 12)
        Me.LbXmid.TabIndex = 15
        Me.LbXmid.Text = "50"
        Me.LbXmid.Visible = False
        '
        'LbXmin
        '
        Me.LbXmin.AutoSize = True
        Me.LbXmin.Location = New System.Drawing.Point(83, 541)
        Me.LbXmin.Name = "LbXmin"
        Me.LbXmin.Size = New System.Drawing.Size(11, 12)
        Me.LbXmin.TabIndex = 14
        Me.LbXmin.Text = "0"
        Me.LbXmin.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabBUZ0)
        Me.Panel1.Controls.Add(Me.LabSS0)
        Me.Panel1.Controls.Add(Me.LabPID0)
        Me.Panel1.Controls.Add(Me.LabTIM0)
        Me.Panel1.Controls.Add(Me.LabSeg0)
        Me.Panel1.Location = New System.Drawing.Point(85, 429)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(35, 120)
        Me.Panel1.TabIndex = 23
        '
        'LabBUZ0
        '
        Me.LabBUZ0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ0.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ0.Name = "LabBUZ0"
        Me.LabBUZ0.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ0.TabIndex = 23
        Me.LabBUZ0.Text = "00"
        Me.LabBUZ0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS0
        '
        Me.LabSS0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS0.Location = New System.Drawing.Point(1, 76)
        Me.LabSS0.Name = "LabSS0"
        Me.LabSS0.Size = New System.Drawing.Size(31, 12)
        Me.LabSS0.TabIndex = 22
        Me.LabSS0.Text = "00"
        Me.LabSS0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID0
        '
        Me.LabPID0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID0.Location = New System.Drawing.Point(1, 53)
        Me.LabPID0.Name = "LabPID0"
        Me.LabPID0.Size = New System.Drawing.Size(31, 12)
        Me.LabPID0.TabIndex = 21
        Me.LabPID0.Text = "A"
        Me.LabPID0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM0
        '
        Me.LabTIM0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM0.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM0.Name = "LabTIM0"
        Me.LabTIM0.Size = New System.Drawing.Size(31, 13)
        Me.LabTIM0.TabIndex = 20
        Me.LabTIM0.Text = "1:20"
        Me.LabTIM0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg0
        '
        Me.LabSeg0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg0.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg0.Name = "LabSeg0"
        Me.LabSeg0.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg0.TabIndex = 19
        Me.LabSeg0.Text = "00"
        Me.LabSeg0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LabBUZ1)
        Me.Panel2.Controls.Add(Me.LabSS1)
        Me.Panel2.Controls.Add(Me.LabPID1)
        Me.Panel2.Controls.Add(Me.LabTIM1)
        Me.Panel2.Controls.Add(Me.LabSeg1)
        Me.Panel2.Location = New System.Drawing.Point(119, 429)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(35, 120)
        Me.Panel2.TabIndex = 24
        '
        'LabBUZ1
        '
        Me.LabBUZ1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ1.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ1.Name = "LabBUZ1"
        Me.LabBUZ1.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ1.TabIndex = 23
        Me.LabBUZ1.Text = "00"
        Me.LabBUZ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS1
        '
        Me.LabSS1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS1.Location = New System.Drawing.Point(1, 76)
        Me.LabSS1.Name = "LabSS1"
        Me.LabSS1.Size = New System.Drawing.Size(31, 12)
        Me.LabSS1.TabIndex = 22
        Me.LabSS1.Text = "00"
        Me.LabSS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID1
        '
        Me.LabPID1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID1.Location = New System.Drawing.Point(1, 53)
        Me.LabPID1.Name = "LabPID1"
        Me.LabPID1.Size = New System.Drawing.Size(31, 12)
        Me.LabPID1.TabIndex = 21
        Me.LabPID1.Text = "A"
        Me.LabPID1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM1
        '
        Me.LabTIM1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM1.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM1.Name = "LabTIM1"
        Me.LabTIM1.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM1.TabIndex = 20
        Me.LabTIM1.Text = "30:15"
        Me.LabTIM1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg1
        '
        Me.LabSeg1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg1.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg1.Name = "LabSeg1"
        Me.LabSeg1.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg1.TabIndex = 19
        Me.LabSeg1.Text = "01"
        Me.LabSeg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.LabBUZ2)
        Me.Panel3.Controls.Add(Me.LabSS2)
        Me.Panel3.Controls.Add(Me.LabPID2)
        Me.Panel3.Controls.Add(Me.LabTIM2)
        Me.Panel3.Controls.Add(Me.LabSeg2)
        Me.Panel3.Location = New System.Drawing.Point(153, 429)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(35, 120)
        Me.Panel3.TabIndex = 25
        '
        'LabBUZ2
        '
        Me.LabBUZ2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ2.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ2.Name = "LabBUZ2"
        Me.LabBUZ2.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ2.TabIndex = 23
        Me.LabBUZ2.Text = "00"
        Me.LabBUZ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS2
        '
        Me.LabSS2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS2.Location = New System.Drawing.Point(1, 76)
        Me.LabSS2.Name = "LabSS2"
        Me.LabSS2.Size = New System.Drawing.Size(31, 12)
        Me.LabSS2.TabIndex = 22
        Me.LabSS2.Text = "00"
        Me.LabSS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID2
        '
        Me.LabPID2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID2.Location = New System.Drawing.Point(1, 53)
        Me.LabPID2.Name = "LabPID2"
        Me.LabPID2.Size = New System.Drawing.Size(31, 12)
        Me.LabPID2.TabIndex = 21
        Me.LabPID2.Text = "A"
        Me.LabPID2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM2
        '
        Me.LabTIM2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM2.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM2.Name = "LabTIM2"
        Me.LabTIM2.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM2.TabIndex = 20
        Me.LabTIM2.Text = "-:--"
        Me.LabTIM2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg2
        '
        Me.LabSeg2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg2.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg2.Name = "LabSeg2"
        Me.LabSeg2.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg2.TabIndex = 19
        Me.LabSeg2.Text = "02"
        Me.LabSeg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.LabBUZ3)
        Me.Panel4.Controls.Add(Me.LabSS3)
        Me.Panel4.Controls.Add(Me.LabPID3)
        Me.Panel4.Controls.Add(Me.LabTIM3)
        Me.Panel4.Controls.Add(Me.LabSeg3)
        Me.Panel4.Location = New System.Drawing.Point(187, 429)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(35, 120)
        Me.Panel4.TabIndex = 26
        '
        'LabBUZ3
        '
        Me.LabBUZ3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ3.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ3.Name = "LabBUZ3"
        Me.LabBUZ3.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ3.TabIndex = 24
        Me.LabBUZ3.Text = "00"
        Me.LabBUZ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS3
        '
        Me.LabSS3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS3.Location = New System.Drawing.Point(1, 76)
        Me.LabSS3.Name = "LabSS3"
        Me.LabSS3.Size = New System.Drawing.Size(31, 12)
        Me.LabSS3.TabIndex = 22
        Me.LabSS3.Text = "00"
        Me.LabSS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID3
        '
        Me.LabPID3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID3.Location = New System.Drawing.Point(1, 53)
        Me.LabPID3.Name = "LabPID3"
        Me.LabPID3.Size = New System.Drawing.Size(31, 12)
        Me.LabPID3.TabIndex = 21
        Me.LabPID3.Text = "A"
        Me.LabPID3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM3
        '
        Me.LabTIM3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM3.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM3.Name = "LabTIM3"
        Me.LabTIM3.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM3.TabIndex = 20
        Me.LabTIM3.Text = "-:--"
        Me.LabTIM3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg3
        '
        Me.LabSeg3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg3.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg3.Name = "LabSeg3"
        Me.LabSeg3.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg3.TabIndex = 19
        Me.LabSeg3.Text = "03"
        Me.LabSeg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.LabBUZ4)
        Me.Panel5.Controls.Add(Me.LabSS4)
        Me.Panel5.Controls.Add(Me.LabPID4)
        Me.Panel5.Controls.Add(Me.LabTIM4)
        Me.Panel5.Controls.Add(Me.LabSeg4)
        Me.Panel5.Location = New System.Drawing.Point(221, 429)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(35, 120)
        Me.Panel5.TabIndex = 27
        '
        'LabBUZ4
        '
        Me.LabBUZ4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ4.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ4.Name = "LabBUZ4"
        Me.LabBUZ4.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ4.TabIndex = 25
        Me.LabBUZ4.Text = "00"
        Me.LabBUZ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS4
        '
        Me.LabSS4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS4.Location = New System.Drawing.Point(1, 76)
        Me.LabSS4.Name = "LabSS4"
        Me.LabSS4.Size = New System.Drawing.Size(31, 12)
        Me.LabSS4.TabIndex = 22
        Me.LabSS4.Text = "00"
        Me.LabSS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID4
        '
        Me.LabPID4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID4.Location = New System.Drawing.Point(1, 53)
        Me.LabPID4.Name = "LabPID4"
        Me.LabPID4.Size = New System.Drawing.Size(31, 12)
        Me.LabPID4.TabIndex = 21
        Me.LabPID4.Text = "A"
        Me.LabPID4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM4
        '
        Me.LabTIM4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM4.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM4.Name = "LabTIM4"
        Me.LabTIM4.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM4.TabIndex = 20
        Me.LabTIM4.Text = "-:--"
        Me.LabTIM4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg4
        '
        Me.LabSeg4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg4.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg4.Name = "LabSeg4"
        Me.LabSeg4.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg4.TabIndex = 19
        Me.LabSeg4.Text = "04"
        Me.LabSeg4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightGray
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.LabBUZ5)
        Me.Panel6.Controls.Add(Me.LabSS5)
        Me.Panel6.Controls.Add(Me.LabPID5)
        Me.Panel6.Controls.Add(Me.LabTIM5)
        Me.Panel6.Controls.Add(Me.LabSeg5)
        Me.Panel6.Location = New System.Drawing.Point(255, 429)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(35, 120)
        Me.Panel6.TabIndex = 28
        '
        'LabBUZ5
        '
        Me.LabBUZ5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ5.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ5.Name = "LabBUZ5"
        Me.LabBUZ5.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ5.TabIndex = 26
        Me.LabBUZ5.Text = "00"
        Me.LabBUZ5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS5
        '
        Me.LabSS5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS5.Location = New System.Drawing.Point(1, 76)
        Me.LabSS5.Name = "LabSS5"
        Me.LabSS5.Size = New System.Drawing.Size(31, 12)
        Me.LabSS5.TabIndex = 22
        Me.LabSS5.Text = "00"
        Me.LabSS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID5
        '
        Me.LabPID5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID5.Location = New System.Drawing.Point(1, 53)
        Me.LabPID5.Name = "LabPID5"
        Me.LabPID5.Size = New System.Drawing.Size(31, 12)
        Me.LabPID5.TabIndex = 21
        Me.LabPID5.Text = "A"
        Me.LabPID5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM5
        '
        Me.LabTIM5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM5.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM5.Name = "LabTIM5"
        Me.LabTIM5.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM5.TabIndex = 20
        Me.LabTIM5.Text = "-:--"
        Me.LabTIM5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg5
        '
        Me.LabSeg5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg5.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg5.Name = "LabSeg5"
        Me.LabSeg5.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg5.TabIndex = 19
        Me.LabSeg5.Text = "05"
        Me.LabSeg5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightGray
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.LabBUZ6)
        Me.Panel7.Controls.Add(Me.LabSS6)
        Me.Panel7.Controls.Add(Me.LabPID6)
        Me.Panel7.Controls.Add(Me.LabTIM6)
        Me.Panel7.Controls.Add(Me.LabSeg6)
        Me.Panel7.Location = New System.Drawing.Point(289, 429)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(35, 120)
        Me.Panel7.TabIndex = 29
        '
        'LabBUZ6
        '
        Me.LabBUZ6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ6.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ6.Name = "LabBUZ6"
        Me.LabBUZ6.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ6.TabIndex = 27
        Me.LabBUZ6.Text = "00"
        Me.LabBUZ6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS6
        '
        Me.LabSS6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS6.Location = New System.Drawing.Point(1, 76)
        Me.LabSS6.Name = "LabSS6"
        Me.LabSS6.Size = New System.Drawing.Size(31, 12)
        Me.LabSS6.TabIndex = 22
        Me.LabSS6.Text = "00"
        Me.LabSS6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID6
        '
        Me.LabPID6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID6.Location = New System.Drawing.Point(1, 53)
        Me.LabPID6.Name = "LabPID6"
        Me.LabPID6.Size = New System.Drawing.Size(31, 12)
        Me.LabPID6.TabIndex = 21
        Me.LabPID6.Text = "A"
        Me.LabPID6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM6
        '
        Me.LabTIM6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM6.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM6.Name = "LabTIM6"
        Me.LabTIM6.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM6.TabIndex = 20
        Me.LabTIM6.Text = "-:--"
        Me.LabTIM6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg6
        '
        Me.LabSeg6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg6.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg6.Name = "LabSeg6"
        Me.LabSeg6.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg6.TabIndex = 19
        Me.LabSeg6.Text = "06"
        Me.LabSeg6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGray
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.LabBUZ7)
        Me.Panel8.Controls.Add(Me.LabSS7)
        Me.Panel8.Controls.Add(Me.LabPID7)
        Me.Panel8.Controls.Add(Me.LabTIM7)
        Me.Panel8.Controls.Add(Me.LabSeg7)
        Me.Panel8.Location = New System.Drawing.Point(323, 429)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(35, 120)
        Me.Panel8.TabIndex = 30
        '
        'LabBUZ7
        '
        Me.LabBUZ7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ7.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ7.Name = "LabBUZ7"
        Me.LabBUZ7.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ7.TabIndex = 28
        Me.LabBUZ7.Text = "00"
        Me.LabBUZ7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS7
        '
        Me.LabSS7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS7.Location = New System.Drawing.Point(1, 76)
        Me.LabSS7.Name = "LabSS7"
        Me.LabSS7.Size = New System.Drawing.Size(31, 12)
        Me.LabSS7.TabIndex = 22
        Me.LabSS7.Text = "00"
        Me.LabSS7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID7
        '
        Me.LabPID7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID7.Location = New System.Drawing.Point(1, 53)
        Me.LabPID7.Name = "LabPID7"
        Me.LabPID7.Size = New System.Drawing.Size(31, 12)
        Me.LabPID7.TabIndex = 21
        Me.LabPID7.Text = "A"
        Me.LabPID7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM7
        '
        Me.LabTIM7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM7.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM7.Name = "LabTIM7"
        Me.LabTIM7.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM7.TabIndex = 20
        Me.LabTIM7.Text = "-:--"
        Me.LabTIM7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg7
        '
        Me.LabSeg7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg7.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg7.Name = "LabSeg7"
        Me.LabSeg7.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg7.TabIndex = 19
        Me.LabSeg7.Text = "07"
        Me.LabSeg7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.LabBUZ8)
        Me.Panel9.Controls.Add(Me.LabSS8)
        Me.Panel9.Controls.Add(Me.LabPID8)
        Me.Panel9.Controls.Add(Me.LabTIM8)
        Me.Panel9.Controls.Add(Me.LabSeg8)
        Me.Panel9.Location = New System.Drawing.Point(357, 429)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(35, 120)
        Me.Panel9.TabIndex = 31
        '
        'LabBUZ8
        '
        Me.LabBUZ8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ8.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ8.Name = "LabBUZ8"
        Me.LabBUZ8.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ8.TabIndex = 29
        Me.LabBUZ8.Text = "00"
        Me.LabBUZ8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS8
        '
        Me.LabSS8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS8.Location = New System.Drawing.Point(1, 76)
        Me.LabSS8.Name = "LabSS8"
        Me.LabSS8.Size = New System.Drawing.Size(31, 12)
        Me.LabSS8.TabIndex = 22
        Me.LabSS8.Text = "00"
        Me.LabSS8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID8
        '
        Me.LabPID8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID8.Location = New System.Drawing.Point(1, 53)
        Me.LabPID8.Name = "LabPID8"
        Me.LabPID8.Size = New System.Drawing.Size(31, 12)
        Me.LabPID8.TabIndex = 21
        Me.LabPID8.Text = "A"
        Me.LabPID8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM8
        '
        Me.LabTIM8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM8.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM8.Name = "LabTIM8"
        Me.LabTIM8.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM8.TabIndex = 20
        Me.LabTIM8.Text = "-:--"
        Me.LabTIM8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg8
        '
        Me.LabSeg8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg8.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg8.Name = "LabSeg8"
        Me.LabSeg8.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg8.TabIndex = 19
        Me.LabSeg8.Text = "08"
        Me.LabSeg8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightGray
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.LabBUZ9)
        Me.Panel10.Controls.Add(Me.LabSS9)
        Me.Panel10.Controls.Add(Me.LabPID9)
        Me.Panel10.Controls.Add(Me.LabTIM9)
        Me.Panel10.Controls.Add(Me.LabSeg9)
        Me.Panel10.Location = New System.Drawing.Point(391, 429)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(35, 120)
        Me.Panel10.TabIndex = 32
        '
        'LabBUZ9
        '
        Me.LabBUZ9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ9.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ9.Name = "LabBUZ9"
        Me.LabBUZ9.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ9.TabIndex = 30
        Me.LabBUZ9.Text = "00"
        Me.LabBUZ9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS9
        '
        Me.LabSS9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS9.Location = New System.Drawing.Point(1, 76)
        Me.LabSS9.Name = "LabSS9"
        Me.LabSS9.Size = New System.Drawing.Size(31, 12)
        Me.LabSS9.TabIndex = 22
        Me.LabSS9.Text = "00"
        Me.LabSS9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID9
        '
        Me.LabPID9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID9.Location = New System.Drawing.Point(1, 53)
        Me.LabPID9.Name = "LabPID9"
        Me.LabPID9.Size = New System.Drawing.Size(31, 12)
        Me.LabPID9.TabIndex = 21
        Me.LabPID9.Text = "A"
        Me.LabPID9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM9
        '
        Me.LabTIM9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM9.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM9.Name = "LabTIM9"
        Me.LabTIM9.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM9.TabIndex = 20
        Me.LabTIM9.Text = "-:--"
        Me.LabTIM9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg9
        '
        Me.LabSeg9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg9.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg9.Name = "LabSeg9"
        Me.LabSeg9.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg9.TabIndex = 19
        Me.LabSeg9.Text = "09"
        Me.LabSeg9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LightGray
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.LabBUZ10)
        Me.Panel11.Controls.Add(Me.LabSS10)
        Me.Panel11.Controls.Add(Me.LabPID10)
        Me.Panel11.Controls.Add(Me.LabTIM10)
        Me.Panel11.Controls.Add(Me.LabSeg10)
        Me.Panel11.Location = New System.Drawing.Point(425, 429)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(35, 120)
        Me.Panel11.TabIndex = 33
        '
        'LabBUZ10
        '
        Me.LabBUZ10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ10.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ10.Name = "LabBUZ10"
        Me.LabBUZ10.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ10.TabIndex = 31
        Me.LabBUZ10.Text = "00"
        Me.LabBUZ10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS10
        '
        Me.LabSS10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS10.Location = New System.Drawing.Point(1, 76)
        Me.LabSS10.Name = "LabSS10"
        Me.LabSS10.Size = New System.Drawing.Size(31, 12)
        Me.LabSS10.TabIndex = 22
        Me.LabSS10.Text = "00"
        Me.LabSS10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID10
        '
        Me.LabPID10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID10.Location = New System.Drawing.Point(1, 53)
        Me.LabPID10.Name = "LabPID10"
        Me.LabPID10.Size = New System.Drawing.Size(31, 12)
        Me.LabPID10.TabIndex = 21
        Me.LabPID10.Text = "A"
        Me.LabPID10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM10
        '
        Me.LabTIM10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM10.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM10.Name = "LabTIM10"
        Me.LabTIM10.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM10.TabIndex = 20
        Me.LabTIM10.Text = "-:--"
        Me.LabTIM10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg10
        '
        Me.LabSeg10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg10.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg10.Name = "LabSeg10"
        Me.LabSeg10.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg10.TabIndex = 19
        Me.LabSeg10.Text = "10"
        Me.LabSeg10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LightGray
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.LabBUZ11)
        Me.Panel12.Controls.Add(Me.LabSS11)
        Me.Panel12.Controls.Add(Me.LabPID11)
        Me.Panel12.Controls.Add(Me.LabTIM11)
        Me.Panel12.Controls.Add(Me.LabSeg11)
        Me.Panel12.Location = New System.Drawing.Point(459, 429)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(35, 120)
        Me.Panel12.TabIndex = 34
        '
        'LabBUZ11
        '
        Me.LabBUZ11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ11.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ11.Name = "LabBUZ11"
        Me.LabBUZ11.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ11.TabIndex = 32
        Me.LabBUZ11.Text = "00"
        Me.LabBUZ11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS11
        '
        Me.LabSS11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS11.Location = New System.Drawing.Point(1, 76)
        Me.LabSS11.Name = "LabSS11"
        Me.LabSS11.Size = New System.Drawing.Size(31, 12)
        Me.LabSS11.TabIndex = 22
        Me.LabSS11.Text = "00"
        Me.LabSS11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID11
        '
        Me.LabPID11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID11.Location = New System.Drawing.Point(1, 53)
        Me.LabPID11.Name = "LabPID11"
        Me.LabPID11.Size = New System.Drawing.Size(31, 12)
        Me.LabPID11.TabIndex = 21
        Me.LabPID11.Text = "A"
        Me.LabPID11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM11
        '
        Me.LabTIM11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM11.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM11.Name = "LabTIM11"
        Me.LabTIM11.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM11.TabIndex = 20
        Me.LabTIM11.Text = "-:--"
        Me.LabTIM11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg11
        '
        Me.LabSeg11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg11.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg11.Name = "LabSeg11"
        Me.LabSeg11.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg11.TabIndex = 19
        Me.LabSeg11.Text = "11"
        Me.LabSeg11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.LightGray
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.LabBUZ12)
        Me.Panel13.Controls.Add(Me.LabSS12)
        Me.Panel13.Controls.Add(Me.LabPID12)
        Me.Panel13.Controls.Add(Me.LabTIM12)
        Me.Panel13.Controls.Add(Me.LabSeg12)
        Me.Panel13.Location = New System.Drawing.Point(493, 429)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(35, 120)
        Me.Panel13.TabIndex = 35
        '
        'LabBUZ12
        '
        Me.LabBUZ12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ12.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ12.Name = "LabBUZ12"
        Me.LabBUZ12.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ12.TabIndex = 23
        Me.LabBUZ12.Text = "00"
        Me.LabBUZ12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS12
        '
        Me.LabSS12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS12.Location = New System.Drawing.Point(1, 76)
        Me.LabSS12.Name = "LabSS12"
        Me.LabSS12.Size = New System.Drawing.Size(31, 12)
        Me.LabSS12.TabIndex = 22
        Me.LabSS12.Text = "00"
        Me.LabSS12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID12
        '
        Me.LabPID12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID12.Location = New System.Drawing.Point(1, 53)
        Me.LabPID12.Name = "LabPID12"
        Me.LabPID12.Size = New System.Drawing.Size(31, 12)
        Me.LabPID12.TabIndex = 21
        Me.LabPID12.Text = "A"
        Me.LabPID12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM12
        '
        Me.LabTIM12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM12.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM12.Name = "LabTIM12"
        Me.LabTIM12.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM12.TabIndex = 20
        Me.LabTIM12.Text = "-:--"
        Me.LabTIM12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg12
        '
        Me.LabSeg12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg12.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg12.Name = "LabSeg12"
        Me.LabSeg12.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg12.TabIndex = 19
        Me.LabSeg12.Text = "12"
        Me.LabSeg12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LightGray
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.LabBUZ13)
        Me.Panel14.Controls.Add(Me.LabSS13)
        Me.Panel14.Controls.Add(Me.LabPID13)
        Me.Panel14.Controls.Add(Me.LabTIM13)
        Me.Panel14.Controls.Add(Me.LabSeg13)
        Me.Panel14.Location = New System.Drawing.Point(527, 429)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(35, 120)
        Me.Panel14.TabIndex = 36
        '
        'LabBUZ13
        '
        Me.LabBUZ13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ13.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ13.Name = "LabBUZ13"
        Me.LabBUZ13.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ13.TabIndex = 24
        Me.LabBUZ13.Text = "00"
        Me.LabBUZ13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS13
        '
        Me.LabSS13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS13.Location = New System.Drawing.Point(1, 76)
        Me.LabSS13.Name = "LabSS13"
        Me.LabSS13.Size = New System.Drawing.Size(31, 12)
        Me.LabSS13.TabIndex = 22
        Me.LabSS13.Text = "00"
        Me.LabSS13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID13
        '
        Me.LabPID13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID13.Location = New System.Drawing.Point(1, 53)
        Me.LabPID13.Name = "LabPID13"
        Me.LabPID13.Size = New System.Drawing.Size(31, 12)
        Me.LabPID13.TabIndex = 21
        Me.LabPID13.Text = "A"
        Me.LabPID13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM13
        '
        Me.LabTIM13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM13.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM13.Name = "LabTIM13"
        Me.LabTIM13.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM13.TabIndex = 20
        Me.LabTIM13.Text = "-:--"
        Me.LabTIM13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg13
        '
        Me.LabSeg13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg13.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg13.Name = "LabSeg13"
        Me.LabSeg13.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg13.TabIndex = 19
        Me.LabSeg13.Text = "13"
        Me.LabSeg13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.LightGray
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.LabBUZ14)
        Me.Panel15.Controls.Add(Me.LabSS14)
        Me.Panel15.Controls.Add(Me.LabPID14)
        Me.Panel15.Controls.Add(Me.LabTIM14)
        Me.Panel15.Controls.Add(Me.LabSeg14)
        Me.Panel15.Location = New System.Drawing.Point(561, 429)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(35, 120)
        Me.Panel15.TabIndex = 37
        '
        'LabBUZ14
        '
        Me.LabBUZ14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ14.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ14.Name = "LabBUZ14"
        Me.LabBUZ14.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ14.TabIndex = 25
        Me.LabBUZ14.Text = "00"
        Me.LabBUZ14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS14
        '
        Me.LabSS14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS14.Location = New System.Drawing.Point(1, 76)
        Me.LabSS14.Name = "LabSS14"
        Me.LabSS14.Size = New System.Drawing.Size(31, 12)
        Me.LabSS14.TabIndex = 22
        Me.LabSS14.Text = "00"
        Me.LabSS14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID14
        '
        Me.LabPID14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID14.Location = New System.Drawing.Point(1, 53)
        Me.LabPID14.Name = "LabPID14"
        Me.LabPID14.Size = New System.Drawing.Size(31, 12)
        Me.LabPID14.TabIndex = 21
        Me.LabPID14.Text = "A"
        Me.LabPID14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM14
        '
        Me.LabTIM14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM14.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM14.Name = "LabTIM14"
        Me.LabTIM14.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM14.TabIndex = 20
        Me.LabTIM14.Text = "-:--"
        Me.LabTIM14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg14
        '
        Me.LabSeg14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg14.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg14.Name = "LabSeg14"
        Me.LabSeg14.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg14.TabIndex = 19
        Me.LabSeg14.Text = "14"
        Me.LabSeg14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.LightGray
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.LabBUZ15)
        Me.Panel16.Controls.Add(Me.LabSS15)
        Me.Panel16.Controls.Add(Me.LabPID15)
        Me.Panel16.Controls.Add(Me.LabTIM15)
        Me.Panel16.Controls.Add(Me.LabSeg15)
        Me.Panel16.Location = New System.Drawing.Point(595, 429)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(35, 120)
        Me.Panel16.TabIndex = 38
        '
        'LabBUZ15
        '
        Me.LabBUZ15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ15.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ15.Name = "LabBUZ15"
        Me.LabBUZ15.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ15.TabIndex = 26
        Me.LabBUZ15.Text = "00"
        Me.LabBUZ15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS15
        '
        Me.LabSS15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS15.Location = New System.Drawing.Point(1, 76)
        Me.LabSS15.Name = "LabSS15"
        Me.LabSS15.Size = New System.Drawing.Size(31, 12)
        Me.LabSS15.TabIndex = 22
        Me.LabSS15.Text = "00"
        Me.LabSS15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID15
        '
        Me.LabPID15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID15.Location = New System.Drawing.Point(1, 53)
        Me.LabPID15.Name = "LabPID15"
        Me.LabPID15.Size = New System.Drawing.Size(31, 12)
        Me.LabPID15.TabIndex = 21
        Me.LabPID15.Text = "A"
        Me.LabPID15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM15
        '
        Me.LabTIM15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM15.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM15.Name = "LabTIM15"
        Me.LabTIM15.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM15.TabIndex = 20
        Me.LabTIM15.Text = "-:--"
        Me.LabTIM15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg15
        '
        Me.LabSeg15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg15.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg15.Name = "LabSeg15"
        Me.LabSeg15.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg15.TabIndex = 19
        Me.LabSeg15.Text = "15"
        Me.LabSeg15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.LightGray
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.LabBUZ16)
        Me.Panel17.Controls.Add(Me.LabSS16)
        Me.Panel17.Controls.Add(Me.LabPID16)
        Me.Panel17.Controls.Add(Me.LabTIM16)
        Me.Panel17.Controls.Add(Me.LabSeg16)
        Me.Panel17.Location = New System.Drawing.Point(629, 429)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(35, 120)
        Me.Panel17.TabIndex = 39
        '
        'LabBUZ16
        '
        Me.LabBUZ16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ16.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ16.Name = "LabBUZ16"
        Me.LabBUZ16.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ16.TabIndex = 27
        Me.LabBUZ16.Text = "00"
        Me.LabBUZ16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS16
        '
        Me.LabSS16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS16.Location = New System.Drawing.Point(1, 76)
        Me.LabSS16.Name = "LabSS16"
        Me.LabSS16.Size = New System.Drawing.Size(31, 12)
        Me.LabSS16.TabIndex = 22
        Me.LabSS16.Text = "00"
        Me.LabSS16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID16
        '
        Me.LabPID16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID16.Location = New System.Drawing.Point(1, 53)
        Me.LabPID16.Name = "LabPID16"
        Me.LabPID16.Size = New System.Drawing.Size(31, 12)
        Me.LabPID16.TabIndex = 21
        Me.LabPID16.Text = "A"
        Me.LabPID16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM16
        '
        Me.LabTIM16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM16.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM16.Name = "LabTIM16"
        Me.LabTIM16.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM16.TabIndex = 20
        Me.LabTIM16.Text = "-:--"
        Me.LabTIM16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg16
        '
        Me.LabSeg16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg16.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg16.Name = "LabSeg16"
        Me.LabSeg16.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg16.TabIndex = 19
        Me.LabSeg16.Text = "16"
        Me.LabSeg16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.LightGray
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.LabBUZ17)
        Me.Panel18.Controls.Add(Me.LabSS17)
        Me.Panel18.Controls.Add(Me.LabPID17)
        Me.Panel18.Controls.Add(Me.LabTIM17)
        Me.Panel18.Controls.Add(Me.LabSeg17)
        Me.Panel18.Location = New System.Drawing.Point(663, 429)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(35, 120)
        Me.Panel18.TabIndex = 40
        '
        'LabBUZ17
        '
        Me.LabBUZ17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ17.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ17.Name = "LabBUZ17"
        Me.LabBUZ17.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ17.TabIndex = 28
        Me.LabBUZ17.Text = "00"
        Me.LabBUZ17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS17
        '
        Me.LabSS17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS17.Location = New System.Drawing.Point(1, 76)
        Me.LabSS17.Name = "LabSS17"
        Me.LabSS17.Size = New System.Drawing.Size(31, 12)
        Me.LabSS17.TabIndex = 22
        Me.LabSS17.Text = "00"
        Me.LabSS17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID17
        '
        Me.LabPID17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID17.Location = New System.Drawing.Point(1, 53)
        Me.LabPID17.Name = "LabPID17"
        Me.LabPID17.Size = New System.Drawing.Size(31, 12)
        Me.LabPID17.TabIndex = 21
        Me.LabPID17.Text = "A"
        Me.LabPID17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM17
        '
        Me.LabTIM17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM17.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM17.Name = "LabTIM17"
        Me.LabTIM17.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM17.TabIndex = 20
        Me.LabTIM17.Text = "-:--"
        Me.LabTIM17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg17
        '
        Me.LabSeg17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg17.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg17.Name = "LabSeg17"
        Me.LabSeg17.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg17.TabIndex = 19
        Me.LabSeg17.Text = "17"
        Me.LabSeg17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.LightGray
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.LabBUZ18)
        Me.Panel19.Controls.Add(Me.LabSS18)
        Me.Panel19.Controls.Add(Me.LabPID18)
        Me.Panel19.Controls.Add(Me.LabTIM18)
        Me.Panel19.Controls.Add(Me.LabSeg18)
        Me.Panel19.Location = New System.Drawing.Point(697, 429)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(35, 120)
        Me.Panel19.TabIndex = 41
        '
        'LabBUZ18
        '
        Me.LabBUZ18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ18.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ18.Name = "LabBUZ18"
        Me.LabBUZ18.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ18.TabIndex = 29
        Me.LabBUZ18.Text = "00"
        Me.LabBUZ18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS18
        '
        Me.LabSS18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS18.Location = New System.Drawing.Point(1, 76)
        Me.LabSS18.Name = "LabSS18"
        Me.LabSS18.Size = New System.Drawing.Size(31, 12)
        Me.LabSS18.TabIndex = 22
        Me.LabSS18.Text = "00"
        Me.LabSS18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID18
        '
        Me.LabPID18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID18.Location = New System.Drawing.Point(1, 53)
        Me.LabPID18.Name = "LabPID18"
        Me.LabPID18.Size = New System.Drawing.Size(31, 12)
        Me.LabPID18.TabIndex = 21
        Me.LabPID18.Text = "A"
        Me.LabPID18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM18
        '
        Me.LabTIM18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM18.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM18.Name = "LabTIM18"
        Me.LabTIM18.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM18.TabIndex = 20
        Me.LabTIM18.Text = "-:--"
        Me.LabTIM18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg18
        '
        Me.LabSeg18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg18.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg18.Name = "LabSeg18"
        Me.LabSeg18.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg18.TabIndex = 19
        Me.LabSeg18.Text = "18"
        Me.LabSeg18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.LightGray
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.LabBUZ19)
        Me.Panel20.Controls.Add(Me.LabSS19)
        Me.Panel20.Controls.Add(Me.LabPID19)
        Me.Panel20.Controls.Add(Me.LabTIM19)
        Me.Panel20.Controls.Add(Me.LabSeg19)
        Me.Panel20.Location = New System.Drawing.Point(731, 429)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(35, 120)
        Me.Panel20.TabIndex = 42
        '
        'LabBUZ19
        '
        Me.LabBUZ19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabBUZ19.Location = New System.Drawing.Point(1, 99)
        Me.LabBUZ19.Name = "LabBUZ19"
        Me.LabBUZ19.Size = New System.Drawing.Size(31, 12)
        Me.LabBUZ19.TabIndex = 30
        Me.LabBUZ19.Text = "00"
        Me.LabBUZ19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS19
        '
        Me.LabSS19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSS19.Location = New System.Drawing.Point(1, 76)
        Me.LabSS19.Name = "LabSS19"
        Me.LabSS19.Size = New System.Drawing.Size(31, 12)
        Me.LabSS19.TabIndex = 22
        Me.LabSS19.Text = "00"
        Me.LabSS19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPID19
        '
        Me.LabPID19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabPID19.Location = New System.Drawing.Point(1, 53)
        Me.LabPID19.Name = "LabPID19"
        Me.LabPID19.Size = New System.Drawing.Size(31, 12)
        Me.LabPID19.TabIndex = 21
        Me.LabPID19.Text = "A"
        Me.LabPID19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTIM19
        '
        Me.LabTIM19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabTIM19.Location = New System.Drawing.Point(1, 30)
        Me.LabTIM19.Name = "LabTIM19"
        Me.LabTIM19.Size = New System.Drawing.Size(31, 12)
        Me.LabTIM19.TabIndex = 20
        Me.LabTIM19.Text = "-:--"
        Me.LabTIM19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSeg19
        '
        Me.LabSeg19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabSeg19.Location = New System.Drawing.Point(1, 8)
        Me.LabSeg19.Name = "LabSeg19"
        Me.LabSeg19.Size = New System.Drawing.Size(31, 12)
        Me.LabSeg19.TabIndex = 19
        Me.LabSeg19.Text = "19"
        Me.LabSeg19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbTime
        '
        Me.CmbTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTime.FormattingEnabled = True
        Me.CmbTime.Items.AddRange(New Object() {"200", "100", "50", "20", "10", "1"})
        Me.CmbTime.Location = New System.Drawing.Point(717, 569)
        Me.CmbTime.Name = "CmbTime"
        Me.CmbTime.Size = New System.Drawing.Size(59, 23)
        Me.CmbTime.TabIndex = 43
        Me.CmbTime.Visible = False
        '
        'CmbYmax
        '
        Me.CmbYmax.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbYmax.FormattingEnabled = True
        Me.CmbYmax.Items.AddRange(New Object() {"1400", "1200", "1000", "800", "600", "400", "200", "100"})
        Me.CmbYmax.Location = New System.Drawing.Point(-5, 134)
        Me.CmbYmax.Name = "CmbYmax"
        Me.CmbYmax.Size = New System.Drawing.Size(55, 23)
        Me.CmbYmax.TabIndex = 44
        Me.CmbYmax.Visible = False
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.seg_5)
        Me.Panel21.Controls.Add(Me.seg_20)
        Me.Panel21.Controls.Add(Me.seg_10)
        Me.Panel21.Location = New System.Drawing.Point(594, 598)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(182, 30)
        Me.Panel21.TabIndex = 45
        '
        'seg_5
        '
        Me.seg_5.AutoSize = True
        Me.seg_5.Location = New System.Drawing.Point(12, 7)
        Me.seg_5.Name = "seg_5"
        Me.seg_5.Size = New System.Drawing.Size(29, 16)
        Me.seg_5.TabIndex = 2
        Me.seg_5.Text = "5"
        Me.seg_5.UseVisualStyleBackColor = True
        '
        'seg_20
        '
        Me.seg_20.AutoSize = True
        Me.seg_20.Location = New System.Drawing.Point(124, 7)
        Me.seg_20.Name = "seg_20"
        Me.seg_20.Size = New System.Drawing.Size(35, 16)
        Me.seg_20.TabIndex = 1
        Me.seg_20.Text = "20"
        Me.seg_20.UseVisualStyleBackColor = True
        '
        'seg_10
        '
        Me.seg_10.AutoSize = True
        Me.seg_10.Location = New System.Drawing.Point(63, 7)
        Me.seg_10.Name = "seg_10"
        Me.seg_10.Size = New System.Drawing.Size(35, 16)
        Me.seg_10.TabIndex = 0
        Me.seg_10.Text = "10"
        Me.seg_10.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(517, 608)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "セグメントの数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(655, 575)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "最大時間"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(-3, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "最大温度"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightGray
        Me.Label6.Location = New System.Drawing.Point(15, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "セグメント"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightGray
        Me.Label7.Location = New System.Drawing.Point(15, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "時間"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightGray
        Me.Label8.Location = New System.Drawing.Point(15, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "PID組"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Location = New System.Drawing.Point(15, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "SS幅"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.LightGray
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Label10)
        Me.Panel22.Controls.Add(Me.Label6)
        Me.Panel22.Controls.Add(Me.Label7)
        Me.Panel22.Controls.Add(Me.Label8)
        Me.Panel22.Controls.Add(Me.Label9)
        Me.Panel22.Location = New System.Drawing.Point(14, 429)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(72, 120)
        Me.Panel22.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightGray
        Me.Label10.Location = New System.Drawing.Point(15, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "ブザー音"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'upPict
        '
        Me.upPict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.upPict.Location = New System.Drawing.Point(85, 28)
        Me.upPict.Name = "upPict"
        Me.upPict.Size = New System.Drawing.Size(681, 400)
        Me.upPict.TabIndex = 0
        Me.upPict.TabStop = False
        '
        'BtnNextSegment
        '
        Me.BtnNextSegment.Location = New System.Drawing.Point(427, 598)
        Me.BtnNextSegment.Name = "BtnNextSegment"
        Me.BtnNextSegment.Size = New System.Drawing.Size(39, 30)
        Me.BtnNextSegment.TabIndex = 54
        Me.BtnNextSegment.Text = "Next"
        Me.BtnNextSegment.UseVisualStyleBackColor = True
        '
        'BtnBackSegment
        '
        Me.BtnBackSegment.Location = New System.Drawing.Point(385, 598)
        Me.BtnBackSegment.Name = "BtnBackSegment"
        Me.BtnBackSegment.Size = New System.Drawing.Size(39, 30)
        Me.BtnBackSegment.TabIndex = 55
        Me.BtnBackSegment.Text = "Back"
        Me.BtnBackSegment.UseVisualStyleBackColor = True
        '
        'LbY4
        '
        Me.LbY4.Location = New System.Drawing.Point(54, 91)
        Me.LbY4.Name = "LbY4"
        Me.LbY4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY4.Size = New System.Drawing.Size(29, 12)
        Me.LbY4.TabIndex = 71
        Me.LbY4.Text = "1000"
        Me.LbY4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY3
        '
        Me.LbY3.Location = New System.Drawing.Point(54, 157)
        Me.LbY3.Name = "LbY3"
        Me.LbY3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY3.Size = New System.Drawing.Size(29, 12)
        Me.LbY3.TabIndex = 70
        Me.LbY3.Text = "800"
        Me.LbY3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY2
        '
        Me.LbY2.Location = New System.Drawing.Point(54, 291)
        Me.LbY2.Name = "LbY2"
        Me.LbY2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY2.Size = New System.Drawing.Size(29, 12)
        Me.LbY2.TabIndex = 69
        Me.LbY2.Text = "400"
        Me.LbY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY1
        '
        Me.LbY1.Location = New System.Drawing.Point(54, 357)
        Me.LbY1.Name = "LbY1"
        Me.LbY1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY1.Size = New System.Drawing.Size(29, 12)
        Me.LbY1.TabIndex = 68
        Me.LbY1.Text = "200"
        Me.LbY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FmSegGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(824, 640)
        Me.Controls.Add(Me.LbY4)
        Me.Controls.Add(Me.LbY3)
        Me.Controls.Add(Me.LbY2)
        Me.Controls.Add(Me.LbY1)
        Me.Controls.Add(Me.BtnBackSegment)
        Me.Controls.Add(Me.BtnNextSegment)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.CmbYmax)
        Me.Controls.Add(Me.CmbTime)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LbXmax)
        Me.Controls.Add(Me.LbXmid)
        Me.Controls.Add(Me.LbXmin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LbYmax)
        Me.Controls.Add(Me.LbYmid)
        Me.Controls.Add(Me.LbYmin)
        Me.Controls.Add(Me.upPict)
        Me.Controls.Add(Me.Panel22)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FmSegGraph"
        Me.Text = "ﾄﾚﾝﾄﾞ2《セグメント単位》"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        CType(Me.upPict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
