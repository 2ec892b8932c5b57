Imports System.IO.Ports

Partial Class MDI_hostForm
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI_hostForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.プログラムファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.運転記録ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.sMainExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.graphFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.閉じるgraphFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷graphFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷プレビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.電気炉pToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.データ読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.データ書込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.リンクパターン読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.運転開始ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.運転停止ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.受信データ保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.停止ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.通信ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.通信OFFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自動接続ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全てクリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.行の挿入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.最下位の行挿入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.行削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GurafuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolcomStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tool_REC_Status = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabelMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.MsPort = New System.IO.Ports.SerialPort(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Pd1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.WaitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OnCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ScrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.graphFileMenu, Me.電気炉pToolStripMenuItem, Me.編集EToolStripMenuItem, Me.GurafuToolStripMenuItem, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu, Me.EditMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1384, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.sMainExitToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(67, 20)
        Me.FileMenu.Text = "ファイル(&F)"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.NewToolStripMenuItem.Text = "新規作成(&N)"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.プログラムファイルToolStripMenuItem, Me.運転記録ファイルToolStripMenuItem})
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.OpenToolStripMenuItem.Text = "開く(&O)"
        '
        'プログラムファイルToolStripMenuItem
        '
        Me.プログラムファイルToolStripMenuItem.Name = "プログラムファイルToolStripMenuItem"
        Me.プログラムファイルToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.プログラムファイルToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.プログラムファイルToolStripMenuItem.Text = "プログラムファイル(&P)"
        '
        '運転記録ファイルToolStripMenuItem
        '
        Me.運転記録ファイルToolStripMenuItem.Name = "運転記録ファイルToolStripMenuItem"
        Me.運転記録ファイルToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.運転記録ファイルToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.運転記録ファイルToolStripMenuItem.Text = "運転記録ファイル(&R)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(215, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SaveToolStripMenuItem.Text = "上書き保存(&S)"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SaveAsToolStripMenuItem.Text = "名前を付けて保存(&A)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(215, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PrintToolStripMenuItem.Text = "印刷(&P)"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "印刷プレビュー(&V)"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PrintSetupToolStripMenuItem.Text = "プリンタの設定"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(215, 6)
        '
        'sMainExitToolStripMenuItem
        '
        Me.sMainExitToolStripMenuItem.Name = "sMainExitToolStripMenuItem"
        Me.sMainExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.sMainExitToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.sMainExitToolStripMenuItem.Text = "編集画面の終了(&Q)"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ExitToolStripMenuItem.Text = "終了(&X)"
        '
        'graphFileMenu
        '
        Me.graphFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.閉じるgraphFileMenu, Me.印刷graphFileMenu, Me.印刷プレビューToolStripMenuItem})
        Me.graphFileMenu.Name = "graphFileMenu"
        Me.graphFileMenu.Size = New System.Drawing.Size(67, 20)
        Me.graphFileMenu.Text = "ファイル(&F)"
        '
        '閉じるgraphFileMenu
        '
        Me.閉じるgraphFileMenu.Name = "閉じるgraphFileMenu"
        Me.閉じるgraphFileMenu.Size = New System.Drawing.Size(180, 22)
        Me.閉じるgraphFileMenu.Text = "閉じる(&C)"
        '
        '印刷graphFileMenu
        '
        Me.印刷graphFileMenu.Name = "印刷graphFileMenu"
        Me.印刷graphFileMenu.Size = New System.Drawing.Size(180, 22)
        Me.印刷graphFileMenu.Text = "印刷(&P)"
        '
        '印刷プレビューToolStripMenuItem
        '
        Me.印刷プレビューToolStripMenuItem.Name = "印刷プレビューToolStripMenuItem"
        Me.印刷プレビューToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.印刷プレビューToolStripMenuItem.Text = "印刷プレビュー(&V)"
        '
        '電気炉pToolStripMenuItem
        '
        Me.電気炉pToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.データ読込ToolStripMenuItem, Me.データ書込みToolStripMenuItem, Me.ToolStripMenuItem1, Me.リンクパターン読込ToolStripMenuItem, Me.ToolStripMenuItem2, Me.運転開始ToolStripMenuItem, Me.運転停止ToolStripMenuItem, Me.受信データ保存ToolStripMenuItem, Me.ToolStripSeparator9, Me.通信ToolStripMenuItem, Me.通信OFFToolStripMenuItem, Me.自動接続ToolStripMenuItem})
        Me.電気炉pToolStripMenuItem.Name = "電気炉pToolStripMenuItem"
        Me.電気炉pToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.電気炉pToolStripMenuItem.Text = "電気炉(&P)"
        '
        'データ読込ToolStripMenuItem
        '
        Me.データ読込ToolStripMenuItem.Name = "データ読込ToolStripMenuItem"
        Me.データ読込ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.データ読込ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.データ読込ToolStripMenuItem.Text = "データ読込み(&R)"
        Me.データ読込ToolStripMenuItem.ToolTipText = "RDP"
        '
        'データ書込みToolStripMenuItem
        '
        Me.データ書込みToolStripMenuItem.Name = "データ書込みToolStripMenuItem"
        Me.データ書込みToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.データ書込みToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.データ書込みToolStripMenuItem.Text = "データ書込み(&W)"
        Me.データ書込みToolStripMenuItem.ToolTipText = "WDP"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'リンクパターン読込ToolStripMenuItem
        '
        Me.リンクパターン読込ToolStripMenuItem.Name = "リンクパターン読込ToolStripMenuItem"
        Me.リンクパターン読込ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.リンクパターン読込ToolStripMenuItem.Text = "リンクパターン読込み"
        Me.リンクパターン読込ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        '運転開始ToolStripMenuItem
        '
        Me.運転開始ToolStripMenuItem.Name = "運転開始ToolStripMenuItem"
        Me.運転開始ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.運転開始ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.運転開始ToolStripMenuItem.Text = "運転開始(&O)"
        '
        '運転停止ToolStripMenuItem
        '
        Me.運転停止ToolStripMenuItem.Name = "運転停止ToolStripMenuItem"
        Me.運転停止ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.運転停止ToolStripMenuItem.Text = "運転停止(&S)"
        '
        '受信データ保存ToolStripMenuItem
        '
        Me.受信データ保存ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存ToolStripMenuItem, Me.停止ToolStripMenuItem})
        Me.受信データ保存ToolStripMenuItem.Name = "受信データ保存ToolStripMenuItem"
        Me.受信データ保存ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.受信データ保存ToolStripMenuItem.Text = "受信データ保存(&T)"
        Me.受信データ保存ToolStripMenuItem.Visible = False
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.保存ToolStripMenuItem.Text = "保存(&S)"
        '
        '停止ToolStripMenuItem
        '
        Me.停止ToolStripMenuItem.Name = "停止ToolStripMenuItem"
        Me.停止ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.停止ToolStripMenuItem.Text = "停止(&D)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(177, 6)
        '
        '通信ToolStripMenuItem
        '
        Me.通信ToolStripMenuItem.Name = "通信ToolStripMenuItem"
        Me.通信ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.通信ToolStripMenuItem.Text = "接続(&C)"
        Me.通信ToolStripMenuItem.Visible = False
        '
        '通信OFFToolStripMenuItem
        '
        Me.通信OFFToolStripMenuItem.Name = "通信OFFToolStripMenuItem"
        Me.通信OFFToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.通信OFFToolStripMenuItem.Text = "切断(&D)"
        Me.通信OFFToolStripMenuItem.Visible = False
        '
        '自動接続ToolStripMenuItem
        '
        Me.自動接続ToolStripMenuItem.Name = "自動接続ToolStripMenuItem"
        Me.自動接続ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.自動接続ToolStripMenuItem.Text = "自動接続(&A)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全てクリアToolStripMenuItem, Me.行の挿入ToolStripMenuItem, Me.最下位の行挿入ToolStripMenuItem, Me.行削除ToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '全てクリアToolStripMenuItem
        '
        Me.全てクリアToolStripMenuItem.Name = "全てクリアToolStripMenuItem"
        Me.全てクリアToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.全てクリアToolStripMenuItem.Text = "全てクリア(&C)"
        '
        '行の挿入ToolStripMenuItem
        '
        Me.行の挿入ToolStripMenuItem.Name = "行の挿入ToolStripMenuItem"
        Me.行の挿入ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.行の挿入ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.行の挿入ToolStripMenuItem.Text = "行の挿入(&I)"
        '
        '最下位の行挿入ToolStripMenuItem
        '
        Me.最下位の行挿入ToolStripMenuItem.Name = "最下位の行挿入ToolStripMenuItem"
        Me.最下位の行挿入ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.最下位の行挿入ToolStripMenuItem.Text = "最下位に行挿入"
        Me.最下位の行挿入ToolStripMenuItem.Visible = False
        '
        '行削除ToolStripMenuItem
        '
        Me.行削除ToolStripMenuItem.Name = "行削除ToolStripMenuItem"
        Me.行削除ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.行削除ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.行削除ToolStripMenuItem.Text = "行削除(&D)"
        '
        'GurafuToolStripMenuItem
        '
        Me.GurafuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem, Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem, Me.ToolStripSeparator10, Me.TestToolStripMenuItem})
        Me.GurafuToolStripMenuItem.Name = "GurafuToolStripMenuItem"
        Me.GurafuToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.GurafuToolStripMenuItem.Text = "グラフ(&G)"
        '
        'ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem
        '
        Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Name = "ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem"
        Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Text = "ﾄﾚﾝﾄﾞ1《時間単位》 (&T)"
        '
        'ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem
        '
        Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Name = "ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem"
        Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Text = "ﾄﾚﾝﾄﾞ2《セグメント単位》 (&S)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(225, 6)
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.TestToolStripMenuItem.Text = "再生ﾄﾚﾝﾄﾞ1《時間単位》(&R)"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(60, 20)
        Me.ToolsMenu.Text = "ツール(&T)"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.OptionsToolStripMenuItem.Text = "オプション(&O)"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(80, 20)
        Me.WindowsMenu.Text = "ウィンドウ(&W)"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.NewWindowToolStripMenuItem.Text = "新しいウィンドウを開く"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CascadeToolStripMenuItem.Text = "重ねて表示(&C)"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TileVerticalToolStripMenuItem.Text = "左右に並べて表示(&V)"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "上下に並べて表示(&H)"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CloseAllToolStripMenuItem.Text = "すべて閉じる"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "アイコンの整列"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(65, 20)
        Me.HelpMenu.Text = "ヘルプ(&H)"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ContentsToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(164, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AboutToolStripMenuItem.Text = "バージョン情報(&A)..."
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(61, 20)
        Me.EditMenu.Text = "編集org"
        Me.EditMenu.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.UndoToolStripMenuItem.Text = "元に戻す"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RedoToolStripMenuItem.Text = "やり直し"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(114, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.CutToolStripMenuItem.Text = "切り取り"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.CopyToolStripMenuItem.Text = "コピー"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.PasteToolStripMenuItem.Text = "貼り付け"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(114, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.SelectAllToolStripMenuItem.Text = "貼り付け"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripProgressBar1, Me.ToolcomStatus, Me.Tool_REC_Status, Me.ToolStripStatusLabelMsg})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 839)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1384, 23)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(31, 18)
        Me.ToolStripStatusLabel.Text = "状態"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 17)
        '
        'ToolcomStatus
        '
        Me.ToolcomStatus.Name = "ToolcomStatus"
        Me.ToolcomStatus.Size = New System.Drawing.Size(10, 18)
        Me.ToolcomStatus.Text = " "
        '
        'Tool_REC_Status
        '
        Me.Tool_REC_Status.Name = "Tool_REC_Status"
        Me.Tool_REC_Status.Size = New System.Drawing.Size(10, 18)
        Me.Tool_REC_Status.Text = " "
        '
        'ToolStripStatusLabelMsg
        '
        Me.ToolStripStatusLabelMsg.Name = "ToolStripStatusLabelMsg"
        Me.ToolStripStatusLabelMsg.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusLabelMsg.Text = " "
        '
        'MsPort
        '
        Me.MsPort.BaudRate = 19200
        Me.MsPort.Handshake = System.IO.Ports.Handshake.XOnXOff
        Me.MsPort.ReadTimeout = 500
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'OnCheckTimer
        '
        Me.OnCheckTimer.Interval = 250
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "新規作成"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "開く"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "上書き保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.AutoToolTip = False
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "印刷"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.AutoToolTip = False
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "印刷プレビュー"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "ヘルプ"
        Me.HelpToolStripButton.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1384, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'MDI_hostForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1384, 862)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDI_hostForm"
        Me.Text = "MDIParent1"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
