Partial Class FmChart
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmChart))
        Me.upPic = New System.Windows.Forms.PictureBox()
        Me.LowPic = New System.Windows.Forms.PictureBox()
        Me.LbYmin = New System.Windows.Forms.Label()
        Me.LbYmid = New System.Windows.Forms.Label()
        Me.LbYmax = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbTime = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStatusRun = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStatusAT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStatusSS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuRun = New System.Windows.Forms.MenuStrip()
        Me.運転中操作ToolSMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オートチューニングToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.セグメントパスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プログラム編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Lab経過時間Txt = New System.Windows.Forms.Label()
        Me.Lab経過時間 = New System.Windows.Forms.Label()
        Me.labPatNoTxt = New System.Windows.Forms.Label()
        Me.LabPatNo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabSegNoTxt = New System.Windows.Forms.Label()
        Me.LabSegNo = New System.Windows.Forms.Label()
        Me.Lab設定温度Txt = New System.Windows.Forms.Label()
        Me.Lab設定温度 = New System.Windows.Forms.Label()
        Me.Lab現温度Txt = New System.Windows.Forms.Label()
        Me.Lab現温度 = New System.Windows.Forms.Label()
        Me.LabSSVTxt = New System.Windows.Forms.Label()
        Me.LabSSV = New System.Windows.Forms.Label()
        Me.LabPIDTxt = New System.Windows.Forms.Label()
        Me.LabPID = New System.Windows.Forms.Label()
        Me.LabSEGTMTxt = New System.Windows.Forms.Label()
        Me.LabSEGTM = New System.Windows.Forms.Label()
        Me.Lab運転 = New System.Windows.Forms.Label()
        Me.LabAT = New System.Windows.Forms.Label()
        Me.LabSS待ち = New System.Windows.Forms.Label()
        Me.LbVac_0 = New System.Windows.Forms.Label()
        Me.LbVac_mid = New System.Windows.Forms.Label()
        Me.LbVac_max = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LabVacTxt = New System.Windows.Forms.Label()
        Me.LabVac = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LbY1 = New System.Windows.Forms.Label()
        Me.LbY2 = New System.Windows.Forms.Label()
        Me.LbY3 = New System.Windows.Forms.Label()
        Me.LbY4 = New System.Windows.Forms.Label()
        Me.LbVc4 = New System.Windows.Forms.Label()
        Me.LbVc3 = New System.Windows.Forms.Label()
        Me.LbVc2 = New System.Windows.Forms.Label()
        Me.LbVc1 = New System.Windows.Forms.Label()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.TimeScrollBar = New System.Windows.Forms.HScrollBar()
        Me.Lab合計時間Txt = New System.Windows.Forms.Label()
        Me.Lab合計時間 = New System.Windows.Forms.Label()
        Me.Uppnl = New System.Windows.Forms.Panel()
        Me.Midpnl = New System.Windows.Forms.Panel()
        Me.PicMid = New System.Windows.Forms.PictureBox()
        Me.Lowpnl = New System.Windows.Forms.Panel()
        CType(Me.upPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuRun.SuspendLayout()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Uppnl.SuspendLayout()
        Me.Midpnl.SuspendLayout()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Lowpnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'upPic
        '
        Me.upPic.Location = New System.Drawing.Point(0, 0)
        Me.upPic.Name = "upPic"
        Me.upPic.Size = New System.Drawing.Size(2000, 386)
        Me.upPic.TabIndex = 0
        Me.upPic.TabStop = False
        '
        'LowPic
        '
        Me.LowPic.Location = New System.Drawing.Point(0, 0)
        Me.LowPic.Name = "LowPic"
        Me.LowPic.Size = New System.Drawing.Size(2000, 206)
        Me.LowPic.TabIndex = 1
        Me.LowPic.TabStop = False
        '
        'LbYmin
        '
        Me.LbYmin.Location = New System.Drawing.Point(34, 402)
        Me.LbYmin.Name = "LbYmin"
        Me.LbYmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbYmin.Size = New System.Drawing.Size(29, 12)
        Me.LbYmin.TabIndex = 2
        Me.LbYmin.Text = "0"
        Me.LbYmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmid
        '
        Me.LbYmid.Location = New System.Drawing.Point(34, 222)
        Me.LbYmid.Name = "LbYmid"
        Me.LbYmid.Size = New System.Drawing.Size(29, 12)
        Me.LbYmid.TabIndex = 3
        Me.LbYmid.Text = "600"
        Me.LbYmid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmax
        '
        Me.LbYmax.Location = New System.Drawing.Point(34, 42)
        Me.LbYmax.Name = "LbYmax"
        Me.LbYmax.Size = New System.Drawing.Size(29, 12)
        Me.LbYmax.TabIndex = 4
        Me.LbYmax.Text = "1200"
        Me.LbYmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "℃"
        '
        'CmbTime
        '
        Me.CmbTime.AllowDrop = True
        Me.CmbTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTime.FormattingEnabled = True
        Me.CmbTime.Items.AddRange(New Object() {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10, "5"})
        Me.CmbTime.Location = New System.Drawing.Point(724, 669)
        Me.CmbTime.Name = "CmbTime"
        Me.CmbTime.Size = New System.Drawing.Size(67, 23)
        Me.CmbTime.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(794, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "時間[h]"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(10, 674)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(30, 17)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "1"
        Me.TextBox1.Visible = False
        '
        'Lab1
        '
        Me.Lab1.AutoSize = True
        Me.Lab1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab1.Location = New System.Drawing.Point(34, 467)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(29, 12)
        Me.Lab1.TabIndex = 17
        Me.Lab1.Text = "真空"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab2
        '
        Me.Lab2.AutoSize = True
        Me.Lab2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab2.Location = New System.Drawing.Point(10, 497)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(53, 12)
        Me.Lab2.TabIndex = 18
        Me.Lab2.Text = "大気解放"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab3
        '
        Me.Lab3.AutoSize = True
        Me.Lab3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab3.Location = New System.Drawing.Point(31, 527)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(32, 12)
        Me.Lab3.TabIndex = 19
        Me.Lab3.Text = "ガス１"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab4
        '
        Me.Lab4.AutoSize = True
        Me.Lab4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab4.Location = New System.Drawing.Point(31, 557)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(32, 12)
        Me.Lab4.TabIndex = 20
        Me.Lab4.Text = "ガス２"
        Me.Lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab5
        '
        Me.Lab5.AutoSize = True
        Me.Lab5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab5.Location = New System.Drawing.Point(32, 587)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(31, 12)
        Me.Lab5.TabIndex = 21
        Me.Lab5.Text = "ＥＶ１"
        Me.Lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab6
        '
        Me.Lab6.AutoSize = True
        Me.Lab6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab6.Location = New System.Drawing.Point(32, 617)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(31, 12)
        Me.Lab6.TabIndex = 22
        Me.Lab6.Text = "ＥＶ２"
        Me.Lab6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStatusRun, Me.ToolStatusAT, Me.ToolStatusSS})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 710)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(868, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStatusRun
        '
        Me.ToolStatusRun.Name = "ToolStatusRun"
        Me.ToolStatusRun.Size = New System.Drawing.Size(43, 17)
        Me.ToolStatusRun.Text = "待機中"
        '
        'ToolStatusAT
        '
        Me.ToolStatusAT.Name = "ToolStatusAT"
        Me.ToolStatusAT.Size = New System.Drawing.Size(10, 17)
        Me.ToolStatusAT.Text = " "
        '
        'ToolStatusSS
        '
        Me.ToolStatusSS.Name = "ToolStatusSS"
        Me.ToolStatusSS.Size = New System.Drawing.Size(10, 17)
        Me.ToolStatusSS.Text = " "
        '
        'MenuRun
        '
        Me.MenuRun.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuRun.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.運転中操作ToolSMenuItem, Me.ファイルToolStripMenuItem})
        Me.MenuRun.Location = New System.Drawing.Point(0, 0)
        Me.MenuRun.Name = "MenuRun"
        Me.MenuRun.Size = New System.Drawing.Size(868, 24)
        Me.MenuRun.TabIndex = 24
        Me.MenuRun.Text = "MenuStrip1"
        '
        '運転中操作ToolSMenuItem
        '
        Me.運転中操作ToolSMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.運転中操作ToolSMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オートチューニングToolStripMenuItem, Me.セグメントパスToolStripMenuItem, Me.ToolStripSeparator1})
        Me.運転中操作ToolSMenuItem.Name = "運転中操作ToolSMenuItem"
        Me.運転中操作ToolSMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.運転中操作ToolSMenuItem.Text = "運転中操作(&R)"
        '
        'オートチューニングToolStripMenuItem
        '
        Me.オートチューニングToolStripMenuItem.Name = "オートチューニングToolStripMenuItem"
        Me.オートチューニングToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.オートチューニングToolStripMenuItem.Text = "オートチューニング(&A)"
        '
        'セグメントパスToolStripMenuItem
        '
        Me.セグメントパスToolStripMenuItem.Name = "セグメントパスToolStripMenuItem"
        Me.セグメントパスToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.セグメントパスToolStripMenuItem.Text = "セグメントのパス(&P)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(164, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.プログラム編集ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        Me.ファイルToolStripMenuItem.Visible = False
        '
        'プログラム編集ToolStripMenuItem
        '
        Me.プログラム編集ToolStripMenuItem.Name = "プログラム編集ToolStripMenuItem"
        Me.プログラム編集ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.プログラム編集ToolStripMenuItem.Text = "プログラム編集"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(888, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'Lab経過時間Txt
        '
        Me.Lab経過時間Txt.AutoSize = True
        Me.Lab経過時間Txt.BackColor = System.Drawing.Color.LightPink
        Me.Lab経過時間Txt.Location = New System.Drawing.Point(304, 655)
        Me.Lab経過時間Txt.Name = "Lab経過時間Txt"
        Me.Lab経過時間Txt.Size = New System.Drawing.Size(53, 12)
        Me.Lab経過時間Txt.TabIndex = 27
        Me.Lab経過時間Txt.Text = "運転時間"
        '
        'Lab経過時間
        '
        Me.Lab経過時間.BackColor = System.Drawing.Color.LightPink
        Me.Lab経過時間.Location = New System.Drawing.Point(357, 655)
        Me.Lab経過時間.Name = "Lab経過時間"
        Me.Lab経過時間.Size = New System.Drawing.Size(94, 12)
        Me.Lab経過時間.TabIndex = 28
        Me.Lab経過時間.Text = "9998 時間　40分"
        Me.Lab経過時間.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labPatNoTxt
        '
        Me.labPatNoTxt.AutoSize = True
        Me.labPatNoTxt.BackColor = System.Drawing.Color.LightPink
        Me.labPatNoTxt.Location = New System.Drawing.Point(57, 655)
        Me.labPatNoTxt.Name = "labPatNoTxt"
        Me.labPatNoTxt.Size = New System.Drawing.Size(42, 12)
        Me.labPatNoTxt.TabIndex = 29
        Me.labPatNoTxt.Text = "パターン"
        '
        'LabPatNo
        '
        Me.LabPatNo.BackColor = System.Drawing.Color.LightPink
        Me.LabPatNo.Location = New System.Drawing.Point(98, 655)
        Me.LabPatNo.Name = "LabPatNo"
        Me.LabPatNo.Size = New System.Drawing.Size(20, 12)
        Me.LabPatNo.TabIndex = 30
        Me.LabPatNo.Text = "00"
        Me.LabPatNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(658, 675)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 12)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "時間ｽｹｰﾙ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 12)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "温度[℃]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabSegNoTxt
        '
        Me.LabSegNoTxt.AutoSize = True
        Me.LabSegNoTxt.BackColor = System.Drawing.Color.LightPink
        Me.LabSegNoTxt.Location = New System.Drawing.Point(127, 655)
        Me.LabSegNoTxt.Name = "LabSegNoTxt"
        Me.LabSegNoTxt.Size = New System.Drawing.Size(24, 12)
        Me.LabSegNoTxt.TabIndex = 33
        Me.LabSegNoTxt.Text = "Seg"
        '
        'LabSegNo
        '
        Me.LabSegNo.BackColor = System.Drawing.Color.LightPink
        Me.LabSegNo.Location = New System.Drawing.Point(149, 655)
        Me.LabSegNo.Name = "LabSegNo"
        Me.LabSegNo.Size = New System.Drawing.Size(20, 12)
        Me.LabSegNo.TabIndex = 34
        Me.LabSegNo.Text = "00"
        '
        'Lab設定温度Txt
        '
        Me.Lab設定温度Txt.AutoSize = True
        Me.Lab設定温度Txt.BackColor = System.Drawing.Color.LightPink
        Me.Lab設定温度Txt.Location = New System.Drawing.Point(461, 655)
        Me.Lab設定温度Txt.Name = "Lab設定温度Txt"
        Me.Lab設定温度Txt.Size = New System.Drawing.Size(19, 12)
        Me.Lab設定温度Txt.TabIndex = 35
        Me.Lab設定温度Txt.Text = "SP"
        '
        'Lab設定温度
        '
        Me.Lab設定温度.BackColor = System.Drawing.Color.LightPink
        Me.Lab設定温度.Location = New System.Drawing.Point(478, 655)
        Me.Lab設定温度.Name = "Lab設定温度"
        Me.Lab設定温度.Size = New System.Drawing.Size(43, 12)
        Me.Lab設定温度.TabIndex = 36
        Me.Lab設定温度.Text = "1200℃"
        '
        'Lab現温度Txt
        '
        Me.Lab現温度Txt.AutoSize = True
        Me.Lab現温度Txt.BackColor = System.Drawing.Color.LightPink
        Me.Lab現温度Txt.Location = New System.Drawing.Point(531, 655)
        Me.Lab現温度Txt.Name = "Lab現温度Txt"
        Me.Lab現温度Txt.Size = New System.Drawing.Size(20, 12)
        Me.Lab現温度Txt.TabIndex = 37
        Me.Lab現温度Txt.Text = "PV"
        '
        'Lab現温度
        '
        Me.Lab現温度.BackColor = System.Drawing.Color.LightPink
        Me.Lab現温度.Location = New System.Drawing.Point(550, 655)
        Me.Lab現温度.Name = "Lab現温度"
        Me.Lab現温度.Size = New System.Drawing.Size(43, 12)
        Me.Lab現温度.TabIndex = 38
        Me.Lab現温度.Text = "1200℃"
        '
        'LabSSVTxt
        '
        Me.LabSSVTxt.AutoSize = True
        Me.LabSSVTxt.BackColor = System.Drawing.Color.LightPink
        Me.LabSSVTxt.Location = New System.Drawing.Point(602, 655)
        Me.LabSSVTxt.Name = "LabSSVTxt"
        Me.LabSSVTxt.Size = New System.Drawing.Size(31, 12)
        Me.LabSSVTxt.TabIndex = 39
        Me.LabSSVTxt.Text = "SS値"
        '
        'LabSSV
        '
        Me.LabSSV.BackColor = System.Drawing.Color.LightPink
        Me.LabSSV.Location = New System.Drawing.Point(632, 655)
        Me.LabSSV.Name = "LabSSV"
        Me.LabSSV.Size = New System.Drawing.Size(20, 12)
        Me.LabSSV.TabIndex = 40
        Me.LabSSV.Text = "99"
        '
        'LabPIDTxt
        '
        Me.LabPIDTxt.AutoSize = True
        Me.LabPIDTxt.BackColor = System.Drawing.Color.LightPink
        Me.LabPIDTxt.Location = New System.Drawing.Point(662, 655)
        Me.LabPIDTxt.Name = "LabPIDTxt"
        Me.LabPIDTxt.Size = New System.Drawing.Size(23, 12)
        Me.LabPIDTxt.TabIndex = 41
        Me.LabPIDTxt.Text = "PID"
        '
        'LabPID
        '
        Me.LabPID.BackColor = System.Drawing.Color.LightPink
        Me.LabPID.Location = New System.Drawing.Point(683, 655)
        Me.LabPID.Name = "LabPID"
        Me.LabPID.Size = New System.Drawing.Size(15, 12)
        Me.LabPID.TabIndex = 42
        Me.LabPID.Text = "2"
        '
        'LabSEGTMTxt
        '
        Me.LabSEGTMTxt.AutoSize = True
        Me.LabSEGTMTxt.BackColor = System.Drawing.Color.LightPink
        Me.LabSEGTMTxt.Location = New System.Drawing.Point(178, 655)
        Me.LabSEGTMTxt.Name = "LabSEGTMTxt"
        Me.LabSEGTMTxt.Size = New System.Drawing.Size(48, 12)
        Me.LabSEGTMTxt.TabIndex = 43
        Me.LabSEGTMTxt.Text = "Seg時間"
        '
        'LabSEGTM
        '
        Me.LabSEGTM.BackColor = System.Drawing.Color.LightPink
        Me.LabSEGTM.Location = New System.Drawing.Point(226, 655)
        Me.LabSEGTM.Name = "LabSEGTM"
        Me.LabSEGTM.Size = New System.Drawing.Size(69, 12)
        Me.LabSEGTM.TabIndex = 44
        Me.LabSEGTM.Text = "01時間10分"
        Me.LabSEGTM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lab運転
        '
        Me.Lab運転.Location = New System.Drawing.Point(57, 674)
        Me.Lab運転.Name = "Lab運転"
        Me.Lab運転.Size = New System.Drawing.Size(65, 12)
        Me.Lab運転.TabIndex = 45
        '
        'LabAT
        '
        Me.LabAT.Location = New System.Drawing.Point(132, 674)
        Me.LabAT.Name = "LabAT"
        Me.LabAT.Size = New System.Drawing.Size(37, 12)
        Me.LabAT.TabIndex = 46
        Me.LabAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSS待ち
        '
        Me.LabSS待ち.Location = New System.Drawing.Point(179, 674)
        Me.LabSS待ち.Name = "LabSS待ち"
        Me.LabSS待ち.Size = New System.Drawing.Size(37, 12)
        Me.LabSS待ち.TabIndex = 47
        Me.LabSS待ち.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbVac_0
        '
        Me.LbVac_0.AutoSize = True
        Me.LbVac_0.Location = New System.Drawing.Point(794, 402)
        Me.LbVac_0.Name = "LbVac_0"
        Me.LbVac_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVac_0.Size = New System.Drawing.Size(11, 12)
        Me.LbVac_0.TabIndex = 54
        Me.LbVac_0.Text = "0"
        Me.LbVac_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVac_mid
        '
        Me.LbVac_mid.AutoSize = True
        Me.LbVac_mid.Location = New System.Drawing.Point(794, 222)
        Me.LbVac_mid.Name = "LbVac_mid"
        Me.LbVac_mid.Size = New System.Drawing.Size(29, 12)
        Me.LbVac_mid.TabIndex = 55
        Me.LbVac_mid.Text = "1500"
        Me.LbVac_mid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVac_max
        '
        Me.LbVac_max.AutoSize = True
        Me.LbVac_max.Location = New System.Drawing.Point(794, 42)
        Me.LbVac_max.Name = "LbVac_max"
        Me.LbVac_max.Size = New System.Drawing.Size(29, 12)
        Me.LbVac_max.TabIndex = 56
        Me.LbVac_max.Text = "3000"
        Me.LbVac_max.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(794, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 12)
        Me.Label16.TabIndex = 59
        Me.Label16.Text = "真空値[Pa]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabVacTxt
        '
        Me.LabVacTxt.AutoSize = True
        Me.LabVacTxt.BackColor = System.Drawing.Color.LightPink
        Me.LabVacTxt.Location = New System.Drawing.Point(707, 655)
        Me.LabVacTxt.Name = "LabVacTxt"
        Me.LabVacTxt.Size = New System.Drawing.Size(41, 12)
        Me.LabVacTxt.TabIndex = 60
        Me.LabVacTxt.Text = "真空値"
        '
        'LabVac
        '
        Me.LabVac.BackColor = System.Drawing.Color.LightPink
        Me.LabVac.Location = New System.Drawing.Point(748, 655)
        Me.LabVac.Name = "LabVac"
        Me.LabVac.Size = New System.Drawing.Size(50, 12)
        Me.LabVac.TabIndex = 61
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'LbY1
        '
        Me.LbY1.Location = New System.Drawing.Point(34, 342)
        Me.LbY1.Name = "LbY1"
        Me.LbY1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY1.Size = New System.Drawing.Size(29, 12)
        Me.LbY1.TabIndex = 64
        Me.LbY1.Text = t6
        Me.LbY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY2
        '
        Me.LbY2.Location = New System.Drawing.Point(34, 282)
        Me.LbY2.Name = "LbY2"
        Me.LbY2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY2.Size = New System.Drawing.Size(29, 12)
        Me.LbY2.TabIndex = 65
        Me.LbY2.Text = "400"
        Me.LbY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY3
        '
        Me.LbY3.Location = New System.Drawing.Point(34, 162)
        Me.LbY3.Name = "LbY3"
        Me.LbY3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY3.Size = New System.Drawing.Size(29, 12)
        Me.LbY3.TabIndex = 66
        Me.LbY3.Text = "800"
        Me.LbY3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY4
        '
        Me.LbY4.Location = New System.Drawing.Point(34, 102)
        Me.LbY4.Name = "LbY4"
        Me.LbY4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY4.Size = New System.Drawing.Size(29, 12)
        Me.LbY4.TabIndex = 67
        Me.LbY4.Text = t4
        Me.LbY4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbVc4
        '
        Me.LbVc4.AutoSize = True
        Me.LbVc4.Location = New System.Drawing.Point(794, 102)
        Me.LbVc4.Name = "LbVc4"
        Me.LbVc4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc4.Size = New System.Drawing.Size(29, 12)
        Me.LbVc4.TabIndex = 71
        Me.LbVc4.Text = "2500"
        Me.LbVc4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVc3
        '
        Me.LbVc3.AutoSize = True
        Me.LbVc3.Location = New System.Drawing.Point(794, 162)
        Me.LbVc3.Name = "LbVc3"
        Me.LbVc3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc3.Size = New System.Drawing.Size(29, 12)
        Me.LbVc3.TabIndex = 70
        Me.LbVc3.Text = t3
        Me.LbVc3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVc2
        '
        Me.LbVc2.AutoSize = True
        Me.LbVc2.Location = New System.Drawing.Point(794, 282)
        Me.LbVc2.Name = "LbVc2"
        Me.LbVc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc2.Size = New System.Drawing.Size(29, 12)
        Me.LbVc2.TabIndex = 69
        Me.LbVc2.Text = t4
        Me.LbVc2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVc1
        '
        Me.LbVc1.AutoSize = True
        Me.LbVc1.Location = New System.Drawing.Point(794, 342)
        Me.LbVc1.Name = "LbVc1"
        Me.LbVc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc1.Size = New System.Drawing.Size(23, 12)
        Me.LbVc1.TabIndex = 68
        Me.LbVc1.Text = t5
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'TimeScrollBar
        '
        Me.TimeScrollBar.Location = New System.Drawing.Point(46, 692)
        Me.TimeScrollBar.Name = "TimeScrollBar"
        Me.TimeScrollBar.Size = New System.Drawing.Size(762, 17)
        Me.TimeScrollBar.TabIndex = 72
        '
        'Lab合計時間Txt
        '
        Me.Lab合計時間Txt.AutoSize = True
        Me.Lab合計時間Txt.BackColor = System.Drawing.Color.Moccasin
        Me.Lab合計時間Txt.Location = New System.Drawing.Point(304, 674)
        Me.Lab合計時間Txt.Name = "Lab合計時間Txt"
        Me.Lab合計時間Txt.Size = New System.Drawing.Size(53, 12)
        Me.Lab合計時間Txt.TabIndex = 73
        Me.Lab合計時間Txt.Text = "合計時間"
        '
        'Lab合計時間
        '
        Me.Lab合計時間.BackColor = System.Drawing.Color.Moccasin
        Me.Lab合計時間.Location = New System.Drawing.Point(357, 674)
        Me.Lab合計時間.Name = "Lab合計時間"
        Me.Lab合計時間.Size = New System.Drawing.Size(94, 12)
        Me.Lab合計時間.TabIndex = 74
        Me.Lab合計時間.Text = "99 時間　59分"
        Me.Lab合計時間.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Uppnl
        '
        Me.Uppnl.BackColor = System.Drawing.Color.White
        Me.Uppnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Uppnl.Controls.Add(Me.upPic)
        Me.Uppnl.Location = New System.Drawing.Point(65, 33)
        Me.Uppnl.Name = "Uppnl"
        Me.Uppnl.Size = New System.Drawing.Size(726, 388)
        Me.Uppnl.TabIndex = 77
        '
        'Midpnl
        '
        Me.Midpnl.BackColor = System.Drawing.Color.White
        Me.Midpnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Midpnl.Controls.Add(Me.PicMid)
        Me.Midpnl.Location = New System.Drawing.Point(65, 420)
        Me.Midpnl.Name = "Midpnl"
        Me.Midpnl.Size = New System.Drawing.Size(726, 25)
        Me.Midpnl.TabIndex = 78
        '
        'PicMid
        '
        Me.PicMid.Location = New System.Drawing.Point(0, 0)
        Me.PicMid.Name = "PicMid"
        Me.PicMid.Size = New System.Drawing.Size(724, 23)
        Me.PicMid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicMid.TabIndex = 4
        Me.PicMid.TabStop = False
        '
        'Lowpnl
        '
        Me.Lowpnl.BackColor = System.Drawing.Color.White
        Me.Lowpnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lowpnl.Controls.Add(Me.LowPic)
        Me.Lowpnl.Location = New System.Drawing.Point(65, 444)
        Me.Lowpnl.Name = "Lowpnl"
        Me.Lowpnl.Size = New System.Drawing.Size(726, 208)
        Me.Lowpnl.TabIndex = 79
        '
        'FmChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(868, 732)
        Me.Controls.Add(Me.Lowpnl)
        Me.Controls.Add(Me.Midpnl)
        Me.Controls.Add(Me.Uppnl)
        Me.Controls.Add(Me.Lab合計時間)
        Me.Controls.Add(Me.Lab合計時間Txt)
        Me.Controls.Add(Me.TimeScrollBar)
        Me.Controls.Add(Me.LbVc4)
        Me.Controls.Add(Me.LbVc3)
        Me.Controls.Add(Me.LbVc2)
        Me.Controls.Add(Me.LbVc1)
        Me.Controls.Add(Me.LbY4)
        Me.Controls.Add(Me.LbY3)
        Me.Controls.Add(Me.LbY2)
        Me.Controls.Add(Me.LbY1)
        Me.Controls.Add(Me.LabVac)
        Me.Controls.Add(Me.LabVacTxt)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LbVac_max)
        Me.Controls.Add(Me.LbVac_mid)
        Me.Controls.Add(Me.LbVac_0)
        Me.Controls.Add(Me.LabSS待ち)
        Me.Controls.Add(Me.LabAT)
        Me.Controls.Add(Me.Lab運転)
        Me.Controls.Add(Me.LabSEGTM)
        Me.Controls.Add(Me.LabSEGTMTxt)
        Me.Controls.Add(Me.LabPID)
        Me.Controls.Add(Me.LabPIDTxt)
        Me.Controls.Add(Me.LabSSV)
        Me.Controls.Add(Me.LabSSVTxt)
        Me.Controls.Add(Me.Lab現温度)
        Me.Controls.Add(Me.Lab現温度Txt)
        Me.Controls.Add(Me.Lab設定温度)
        Me.Controls.Add(Me.Lab設定温度Txt)
        Me.Controls.Add(Me.LabSegNo)
        Me.Controls.Add(Me.LabSegNoTxt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabPatNo)
        Me.Controls.Add(Me.labPatNoTxt)
        Me.Controls.Add(Me.Lab経過時間)
        Me.Controls.Add(Me.Lab経過時間Txt)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuRun)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Lab6)
        Me.Controls.Add(Me.Lab5)
        Me.Controls.Add(Me.Lab4)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LbYmax)
        Me.Controls.Add(Me.LbYmid)
        Me.Controls.Add(Me.LbYmin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuRun
        Me.Name = "FmChart"
        Me.Text = "ﾄﾚﾝﾄﾞ1《時間単位》"
        CType(Me.upPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuRun.ResumeLayout(False)
        Me.MenuRun.PerformLayout()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Uppnl.ResumeLayout(False)
        Me.Midpnl.ResumeLayout(False)
        Me.Midpnl.PerformLayout()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Lowpnl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
