<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmChart_rec
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmChart_rec))
        Me.LabSS待ち = New System.Windows.Forms.Label()
        Me.LabAT = New System.Windows.Forms.Label()
        Me.Lab運転 = New System.Windows.Forms.Label()
        Me.Lab現温度 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lab設定温度 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabSegNo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabPatNo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbTime = New System.Windows.Forms.ComboBox()
        Me.LbYmax = New System.Windows.Forms.Label()
        Me.LbYmid = New System.Windows.Forms.Label()
        Me.LbYmin = New System.Windows.Forms.Label()
        Me.PlayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.再生データ処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.グラフ描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.LabFileName = New System.Windows.Forms.Label()
        Me.LabVac = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LbVac_max = New System.Windows.Forms.Label()
        Me.LbVac_mid = New System.Windows.Forms.Label()
        Me.LbVac_0 = New System.Windows.Forms.Label()
        Me.LbY4 = New System.Windows.Forms.Label()
        Me.LbY3 = New System.Windows.Forms.Label()
        Me.LbY2 = New System.Windows.Forms.Label()
        Me.LbY1 = New System.Windows.Forms.Label()
        Me.LbVc4 = New System.Windows.Forms.Label()
        Me.LbVc3 = New System.Windows.Forms.Label()
        Me.LbVc2 = New System.Windows.Forms.Label()
        Me.LbVc1 = New System.Windows.Forms.Label()
        Me.Uppnl = New System.Windows.Forms.Panel()
        Me.upPic = New System.Windows.Forms.PictureBox()
        Me.Midpnl = New System.Windows.Forms.Panel()
        Me.PicMid = New System.Windows.Forms.PictureBox()
        Me.Lowpnl = New System.Windows.Forms.Panel()
        Me.LowPic = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lab経過時間 = New System.Windows.Forms.Label()
        Me.TimeScrollBar = New System.Windows.Forms.HScrollBar()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lab合計時間 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.Uppnl.SuspendLayout()
        CType(Me.upPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Midpnl.SuspendLayout()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Lowpnl.SuspendLayout()
        CType(Me.LowPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabSS待ち
        '
        Me.LabSS待ち.Location = New System.Drawing.Point(547, 671)
        Me.LabSS待ち.Name = "LabSS待ち"
        Me.LabSS待ち.Size = New System.Drawing.Size(45, 23)
        Me.LabSS待ち.TabIndex = 91
        Me.LabSS待ち.Text = "SS有り"
        Me.LabSS待ち.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabSS待ち.Visible = False
        '
        'LabAT
        '
        Me.LabAT.Location = New System.Drawing.Point(487, 671)
        Me.LabAT.Name = "LabAT"
        Me.LabAT.Size = New System.Drawing.Size(45, 23)
        Me.LabAT.TabIndex = 90
        Me.LabAT.Text = "AT無し"
        Me.LabAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabAT.Visible = False
        '
        'Lab運転
        '
        Me.Lab運転.Location = New System.Drawing.Point(397, 671)
        Me.Lab運転.Name = "Lab運転"
        Me.Lab運転.Size = New System.Drawing.Size(75, 23)
        Me.Lab運転.TabIndex = 89
        Me.Lab運転.Text = "運転結果"
        Me.Lab運転.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab運転.Visible = False
        '
        'Lab現温度
        '
        Me.Lab現温度.BackColor = System.Drawing.Color.Moccasin
        Me.Lab現温度.Location = New System.Drawing.Point(647, 655)
        Me.Lab現温度.Name = "Lab現温度"
        Me.Lab現温度.Size = New System.Drawing.Size(42, 12)
        Me.Lab現温度.TabIndex = 82
        Me.Lab現温度.Text = "1100℃"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Moccasin
        Me.Label11.Location = New System.Drawing.Point(604, 655)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 12)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "MAXPV"
        '
        'Lab設定温度
        '
        Me.Lab設定温度.BackColor = System.Drawing.Color.Moccasin
        Me.Lab設定温度.Location = New System.Drawing.Point(554, 655)
        Me.Lab設定温度.Name = "Lab設定温度"
        Me.Lab設定温度.Size = New System.Drawing.Size(42, 12)
        Me.Lab設定温度.TabIndex = 80
        Me.Lab設定温度.Text = "1100℃"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Moccasin
        Me.Label10.Location = New System.Drawing.Point(512, 655)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 12)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "MAXSP"
        '
        'LabSegNo
        '
        Me.LabSegNo.BackColor = System.Drawing.Color.Moccasin
        Me.LabSegNo.Location = New System.Drawing.Point(483, 655)
        Me.LabSegNo.Name = "LabSegNo"
        Me.LabSegNo.Size = New System.Drawing.Size(20, 12)
        Me.LabSegNo.TabIndex = 78
        Me.LabSegNo.Text = "00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Moccasin
        Me.Label9.Location = New System.Drawing.Point(433, 655)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 12)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "LastSEG"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 12)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "温度[℃]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(658, 675)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 12)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "時間ｽｹｰﾙ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPatNo
        '
        Me.LabPatNo.BackColor = System.Drawing.Color.Moccasin
        Me.LabPatNo.Location = New System.Drawing.Point(400, 655)
        Me.LabPatNo.Name = "LabPatNo"
        Me.LabPatNo.Size = New System.Drawing.Size(22, 12)
        Me.LabPatNo.TabIndex = 74
        Me.LabPatNo.Text = "00"
        Me.LabPatNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Moccasin
        Me.Label6.Location = New System.Drawing.Point(359, 655)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 12)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "パターン"
        '
        'Lab6
        '
        Me.Lab6.AutoSize = True
        Me.Lab6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab6.Location = New System.Drawing.Point(31, 617)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(31, 12)
        Me.Lab6.TabIndex = 69
        Me.Lab6.Text = "ＥＶ２"
        Me.Lab6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab5
        '
        Me.Lab5.AutoSize = True
        Me.Lab5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab5.Location = New System.Drawing.Point(31, 587)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(31, 12)
        Me.Lab5.TabIndex = 68
        Me.Lab5.Text = "ＥＶ１"
        Me.Lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab4
        '
        Me.Lab4.AutoSize = True
        Me.Lab4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab4.Location = New System.Drawing.Point(31, 557)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(32, 12)
        Me.Lab4.TabIndex = 67
        Me.Lab4.Text = "ガス２"
        Me.Lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab3
        '
        Me.Lab3.AutoSize = True
        Me.Lab3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab3.Location = New System.Drawing.Point(31, 527)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(32, 12)
        Me.Lab3.TabIndex = 66
        Me.Lab3.Text = "ガス１"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab2
        '
        Me.Lab2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab2.Location = New System.Drawing.Point(10, 497)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(53, 12)
        Me.Lab2.TabIndex = 65
        Me.Lab2.Text = "大気解放"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab1
        '
        Me.Lab1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab1.Location = New System.Drawing.Point(34, 467)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(29, 12)
        Me.Lab1.TabIndex = 64
        Me.Lab1.Text = "真空"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(794, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 12)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "時間[h]"
        '
        'CmbTime
        '
        Me.CmbTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTime.FormattingEnabled = True
        Me.CmbTime.Items.AddRange(New Object() {"200", "100", "50", "20", "10", "5"})
        Me.CmbTime.Location = New System.Drawing.Point(724, 669)
        Me.CmbTime.Name = "CmbTime"
        Me.CmbTime.Size = New System.Drawing.Size(67, 23)
        Me.CmbTime.TabIndex = 57
        '
        'LbYmax
        '
        Me.LbYmax.Location = New System.Drawing.Point(34, 42)
        Me.LbYmax.Name = "LbYmax"
        Me.LbYmax.Size = New System.Drawing.Size(29, 12)
        Me.LbYmax.TabIndex = 52
        Me.LbYmax.Text = "1200"
        Me.LbYmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmid
        '
        Me.LbYmid.Location = New System.Drawing.Point(34, 222)
        Me.LbYmid.Name = "LbYmid"
        Me.LbYmid.Size = New System.Drawing.Size(29, 12)
        Me.LbYmid.TabIndex = 51
        Me.LbYmid.Text = "600"
        Me.LbYmid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbYmin
        '
        Me.LbYmin.Location = New System.Drawing.Point(34, 402)
        Me.LbYmin.Name = "LbYmin"
        Me.LbYmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbYmin.Size = New System.Drawing.Size(29, 12)
        Me.LbYmin.TabIndex = 50
        Me.LbYmin.Text = "0"
        Me.LbYmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PlayTimer
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.再生データ処理ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(868, 24)
        Me.MenuStrip1.TabIndex = 93
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '再生データ処理ToolStripMenuItem
        '
        Me.再生データ処理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.グラフ描画ToolStripMenuItem})
        Me.再生データ処理ToolStripMenuItem.Name = "再生データ処理ToolStripMenuItem"
        Me.再生データ処理ToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.再生データ処理ToolStripMenuItem.Text = "再生データ処理"
        Me.再生データ処理ToolStripMenuItem.Visible = False
        '
        'グラフ描画ToolStripMenuItem
        '
        Me.グラフ描画ToolStripMenuItem.Name = "グラフ描画ToolStripMenuItem"
        Me.グラフ描画ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.グラフ描画ToolStripMenuItem.Text = "グラフ描画"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 51)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(860, 24)
        Me.MenuStrip2.TabIndex = 94
        Me.MenuStrip2.Text = "MenuStrip2"
        Me.MenuStrip2.Visible = False
        '
        'LabFileName
        '
        Me.LabFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFileName.Location = New System.Drawing.Point(46, 671)
        Me.LabFileName.Name = "LabFileName"
        Me.LabFileName.Size = New System.Drawing.Size(355, 23)
        Me.LabFileName.TabIndex = 95
        Me.LabFileName.Text = "ファイル名："
        Me.LabFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabVac
        '
        Me.LabVac.BackColor = System.Drawing.Color.Moccasin
        Me.LabVac.Location = New System.Drawing.Point(762, 655)
        Me.LabVac.Name = "LabVac"
        Me.LabVac.Size = New System.Drawing.Size(46, 12)
        Me.LabVac.TabIndex = 97
        Me.LabVac.Text = "2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Moccasin
        Me.Label17.Location = New System.Drawing.Point(697, 655)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 96
        Me.Label17.Text = "最大真空値"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(794, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 12)
        Me.Label16.TabIndex = 103
        Me.Label16.Text = "真空値[Pa]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVac_max
        '
        Me.LbVac_max.AutoSize = True
        Me.LbVac_max.Location = New System.Drawing.Point(794, 42)
        Me.LbVac_max.Name = "LbVac_max"
        Me.LbVac_max.Size = New System.Drawing.Size(29, 12)
        Me.LbVac_max.TabIndex = 100
        Me.LbVac_max.Text = "3000"
        Me.LbVac_max.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVac_mid
        '
        Me.LbVac_mid.AutoSize = True
        Me.LbVac_mid.Location = New System.Drawing.Point(794, 222)
        Me.LbVac_mid.Name = "LbVac_mid"
        Me.LbVac_mid.Size = New System.Drawing.Size(29, 12)
        Me.LbVac_mid.TabIndex = 99
        Me.LbVac_mid.Text = "1500"
        Me.LbVac_mid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVac_0
        '
        Me.LbVac_0.AutoSize = True
        Me.LbVac_0.Location = New System.Drawing.Point(794, 402)
        Me.LbVac_0.Name = "LbVac_0"
        Me.LbVac_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVac_0.Size = New System.Drawing.Size(11, 12)
        Me.LbVac_0.TabIndex = 98
        Me.LbVac_0.Text = "0"
        Me.LbVac_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbY4
        '
        Me.LbY4.Location = New System.Drawing.Point(34, 102)
        Me.LbY4.Name = "LbY4"
        Me.LbY4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY4.Size = New System.Drawing.Size(29, 12)
        Me.LbY4.TabIndex = 118
        Me.LbY4.Text = "1000"
        Me.LbY4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY3
        '
        Me.LbY3.Location = New System.Drawing.Point(34, 162)
        Me.LbY3.Name = "LbY3"
        Me.LbY3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY3.Size = New System.Drawing.Size(29, 12)
        Me.LbY3.TabIndex = 117
        Me.LbY3.Text = "800"
        Me.LbY3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY2
        '
        Me.LbY2.Location = New System.Drawing.Point(34, 282)
        Me.LbY2.Name = "LbY2"
        Me.LbY2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY2.Size = New System.Drawing.Size(29, 12)
        Me.LbY2.TabIndex = 116
        Me.LbY2.Text = "400"
        Me.LbY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbY1
        '
        Me.LbY1.Location = New System.Drawing.Point(34, 342)
        Me.LbY1.Name = "LbY1"
        Me.LbY1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbY1.Size = New System.Drawing.Size(29, 12)
        Me.LbY1.TabIndex = 115
        Me.LbY1.Text = "200"
        Me.LbY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbVc4
        '
        Me.LbVc4.AutoSize = True
        Me.LbVc4.Location = New System.Drawing.Point(794, 102)
        Me.LbVc4.Name = "LbVc4"
        Me.LbVc4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc4.Size = New System.Drawing.Size(29, 12)
        Me.LbVc4.TabIndex = 122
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
        Me.LbVc3.TabIndex = 121
        Me.LbVc3.Text = "2000"
        Me.LbVc3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVc2
        '
        Me.LbVc2.AutoSize = True
        Me.LbVc2.Location = New System.Drawing.Point(794, 282)
        Me.LbVc2.Name = "LbVc2"
        Me.LbVc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc2.Size = New System.Drawing.Size(29, 12)
        Me.LbVc2.TabIndex = 120
        Me.LbVc2.Text = "1000"
        '
        'LbVc1
        '
        Me.LbVc1.AutoSize = True
        Me.LbVc1.Location = New System.Drawing.Point(794, 342)
        Me.LbVc1.Name = "LbVc1"
        Me.LbVc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbVc1.Size = New System.Drawing.Size(23, 12)
        Me.LbVc1.TabIndex = 119
        Me.LbVc1.Text = "500"
        Me.LbVc1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Uppnl
        '
        Me.Uppnl.BackColor = System.Drawing.Color.White
        Me.Uppnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Uppnl.Controls.Add(Me.upPic)
        Me.Uppnl.Location = New System.Drawing.Point(65, 33)
        Me.Uppnl.Name = "Uppnl"
        Me.Uppnl.Size = New System.Drawing.Size(726, 388)
        Me.Uppnl.TabIndex = 123
        '
        'upPic
        '
        Me.upPic.Location = New System.Drawing.Point(0, 0)
        Me.upPic.Name = "upPic"
        Me.upPic.Size = New System.Drawing.Size(2000, 386)
        Me.upPic.TabIndex = 0
        Me.upPic.TabStop = False
        '
        'Midpnl
        '
        Me.Midpnl.BackColor = System.Drawing.Color.White
        Me.Midpnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Midpnl.Controls.Add(Me.PicMid)
        Me.Midpnl.Location = New System.Drawing.Point(65, 420)
        Me.Midpnl.Name = "Midpnl"
        Me.Midpnl.Size = New System.Drawing.Size(726, 25)
        Me.Midpnl.TabIndex = 124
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
        Me.Lowpnl.TabIndex = 125
        '
        'LowPic
        '
        Me.LowPic.Location = New System.Drawing.Point(0, 0)
        Me.LowPic.Name = "LowPic"
        Me.LowPic.Size = New System.Drawing.Size(2000, 206)
        Me.LowPic.TabIndex = 1
        Me.LowPic.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Moccasin
        Me.Label5.Location = New System.Drawing.Point(202, 655)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "運転時間"
        '
        'Lab経過時間
        '
        Me.Lab経過時間.BackColor = System.Drawing.Color.Moccasin
        Me.Lab経過時間.Location = New System.Drawing.Point(255, 655)
        Me.Lab経過時間.Name = "Lab経過時間"
        Me.Lab経過時間.Size = New System.Drawing.Size(94, 12)
        Me.Lab経過時間.TabIndex = 127
        Me.Lab経過時間.Text = "9998 時間　40分"
        Me.Lab経過時間.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeScrollBar
        '
        Me.TimeScrollBar.Location = New System.Drawing.Point(46, 697)
        Me.TimeScrollBar.Name = "TimeScrollBar"
        Me.TimeScrollBar.Size = New System.Drawing.Size(760, 17)
        Me.TimeScrollBar.TabIndex = 128
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Moccasin
        Me.Label18.Location = New System.Drawing.Point(47, 655)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 129
        Me.Label18.Text = "合計時間"
        '
        'Lab合計時間
        '
        Me.Lab合計時間.BackColor = System.Drawing.Color.Moccasin
        Me.Lab合計時間.Location = New System.Drawing.Point(99, 655)
        Me.Lab合計時間.Name = "Lab合計時間"
        Me.Lab合計時間.Size = New System.Drawing.Size(94, 12)
        Me.Lab合計時間.TabIndex = 130
        Me.Lab合計時間.Text = "9999 時間　59分"
        Me.Lab合計時間.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(611, 674)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(40, 17)
        Me.TextBox1.TabIndex = 131
        Me.TextBox1.Visible = False
        '
        'FmChart_rec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(868, 717)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Lab合計時間)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TimeScrollBar)
        Me.Controls.Add(Me.Lab経過時間)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Lowpnl)
        Me.Controls.Add(Me.Midpnl)
        Me.Controls.Add(Me.Uppnl)
        Me.Controls.Add(Me.LbVc4)
        Me.Controls.Add(Me.LbVc3)
        Me.Controls.Add(Me.LbVc2)
        Me.Controls.Add(Me.LbVc1)
        Me.Controls.Add(Me.LbY4)
        Me.Controls.Add(Me.LbY3)
        Me.Controls.Add(Me.LbY2)
        Me.Controls.Add(Me.LbY1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LbVac_max)
        Me.Controls.Add(Me.LbVac_mid)
        Me.Controls.Add(Me.LbVac_0)
        Me.Controls.Add(Me.LabVac)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LabFileName)
        Me.Controls.Add(Me.LabSS待ち)
        Me.Controls.Add(Me.LabAT)
        Me.Controls.Add(Me.Lab運転)
        Me.Controls.Add(Me.Lab現温度)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Lab設定温度)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LabSegNo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabPatNo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lab6)
        Me.Controls.Add(Me.Lab5)
        Me.Controls.Add(Me.Lab4)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbTime)
        Me.Controls.Add(Me.LbYmax)
        Me.Controls.Add(Me.LbYmid)
        Me.Controls.Add(Me.LbYmin)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FmChart_rec"
        Me.Text = "再生ﾄﾚﾝﾄﾞ1《時間単位》"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Uppnl.ResumeLayout(False)
        CType(Me.upPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Midpnl.ResumeLayout(False)
        Me.Midpnl.PerformLayout()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Lowpnl.ResumeLayout(False)
        CType(Me.LowPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabSS待ち As System.Windows.Forms.Label
    Friend WithEvents LabAT As System.Windows.Forms.Label
    Friend WithEvents Lab運転 As System.Windows.Forms.Label
    Friend WithEvents Lab現温度 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lab設定温度 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabSegNo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabPatNo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lab6 As System.Windows.Forms.Label
    Friend WithEvents Lab5 As System.Windows.Forms.Label
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents Lab1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbTime As System.Windows.Forms.ComboBox
    Protected WithEvents LbYmax As System.Windows.Forms.Label
    Protected WithEvents LbYmid As System.Windows.Forms.Label
    Protected WithEvents LbYmin As System.Windows.Forms.Label
    Friend WithEvents PlayTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 再生データ処理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グラフ描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents LabFileName As System.Windows.Forms.Label
    Friend WithEvents LabVac As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Protected WithEvents LbVac_max As System.Windows.Forms.Label
    Protected WithEvents LbVac_mid As System.Windows.Forms.Label
    Protected WithEvents LbVac_0 As System.Windows.Forms.Label
    Protected WithEvents LbY4 As System.Windows.Forms.Label
    Protected WithEvents LbY3 As System.Windows.Forms.Label
    Protected WithEvents LbY2 As System.Windows.Forms.Label
    Protected WithEvents LbY1 As System.Windows.Forms.Label
    Protected WithEvents LbVc4 As System.Windows.Forms.Label
    Protected WithEvents LbVc3 As System.Windows.Forms.Label
    Protected WithEvents LbVc2 As System.Windows.Forms.Label
    Protected WithEvents LbVc1 As System.Windows.Forms.Label
    Friend WithEvents Uppnl As System.Windows.Forms.Panel
    Friend WithEvents upPic As System.Windows.Forms.PictureBox
    Friend WithEvents Midpnl As System.Windows.Forms.Panel
    Friend WithEvents PicMid As System.Windows.Forms.PictureBox
    Friend WithEvents Lowpnl As System.Windows.Forms.Panel
    Friend WithEvents LowPic As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lab経過時間 As System.Windows.Forms.Label
    Friend WithEvents TimeScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Lab合計時間 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
