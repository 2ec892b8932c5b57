Imports System.IO.Ports

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

#Region "メニュー状態"
    '通信リンク確立・切断
    Public Sub Tuusin_setuzoku()
        通信ToolStripMenuItem.Enabled = False
        通信OFFToolStripMenuItem.Enabled = True
        データ読込ToolStripMenuItem.Enabled = True
        データ書込みToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Reverse of Tuusin_setuzoku: only the connect item stays enabled, and reading and writing
    ''' data are disabled until a link is established again.
    ''' </summary>
    Public Sub Tuusin_setudan()
        通信ToolStripMenuItem.Enabled = True
        通信OFFToolStripMenuItem.Enabled = False
        データ読込ToolStripMenuItem.Enabled = False
        データ書込みToolStripMenuItem.Enabled = False
    End Sub

    '運転開始・停止
    Public Sub Unten_Start_True()
        運転開始ToolStripMenuItem.Enabled = True
    End Sub
    Public Sub Unten_Start_False()
        運転開始ToolStripMenuItem.Enabled = False
    End Sub
    Public Sub Unten_Stop_True()
        運転停止ToolStripMenuItem.Enabled = True
    End Sub
    Public Sub Unten_Stop_False()
        運転停止ToolStripMenuItem.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables both run items at once, as at startup before any link exists.
    ''' </summary>
    Public Sub Unten_STop_Start_False()
        運転開始ToolStripMenuItem.Enabled = False
        運転停止ToolStripMenuItem.Enabled = False
    End Sub

    '編集
    Public Sub Hensyuu_Disp_True()
        全てクリアToolStripMenuItem.Enabled = True
        行の挿入ToolStripMenuItem.Enabled = True
        最下位の行挿入ToolStripMenuItem.Enabled = True
        行削除ToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables the same four editing items that Hensyuu_Disp_True enables, so the two calls always
    ''' switch them as a set.
    ''' </summary>
    Public Sub Hensyuu_Disp_False()
        全てクリアToolStripMenuItem.Enabled = False
        行の挿入ToolStripMenuItem.Enabled = False
        最下位の行挿入ToolStripMenuItem.Enabled = False
        行削除ToolStripMenuItem.Enabled = False
    End Sub

    '新規作成・開く
    Public Sub NewForm_True()
        ' The New and Open commands appear both as menu items and as toolbar buttons, so each pair
        ' is switched together to keep them consistent.
        NewToolStripMenuItem.Enabled = True
        NewToolStripButton.Enabled = True
        OpenToolStripMenuItem.Enabled = True
        OpenToolStripButton.Enabled = True
    End Sub
    Public Sub NewForm_False()
        NewToolStripMenuItem.Enabled = False
        NewToolStripButton.Enabled = False
        OpenToolStripMenuItem.Enabled = False
        OpenToolStripButton.Enabled = False
    End Sub

    'グラフ
    Public Sub graph_False()
        ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = False
        ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = False
        ' The Test item is enabled only by Rec_graph_True; every other graph state here keeps it
        ' disabled.
        TestToolStripMenuItem.Enabled = False
    End Sub
    ''' <summary>
    ''' Enables both trend views together, while Mov_T1G_True and Mov_T2G_True each enable only one
    ''' of them.
    ''' </summary>
    Public Sub Mov_graph_True()
        ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = True
        ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
        TestToolStripMenuItem.Enabled = False
    End Sub
    Public Sub Mov_T1G_True()
        ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = True
        ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = False
        TestToolStripMenuItem.Enabled = False
    End Sub
    Public Sub Mov_T2G_True()
        ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = False
        ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = True
        TestToolStripMenuItem.Enabled = False
    End Sub
    Public Sub Rec_graph_True()
        ﾄﾚﾝﾄﾞ１時間単位ToolStripMenuItem.Enabled = False
        ﾄﾚﾝﾄﾞ2セグメント単位ToolStripMenuItem.Enabled = False
        TestToolStripMenuItem.Enabled = True
    End Sub

    'ﾄﾚﾝﾄﾞ1・ﾄﾚﾝﾄﾞ2を閉じた後、表の状態からグラフメニューを決め直す
    Public Sub SMain_Non()
        ' The menu is not set here; this only restarts cFormChild1's Timer2, and does nothing if
        ' that child form has not been created.
        If Not IsNothing(cFormChild1) Then
            cFormChild1.Timer2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Delegates to SMain_Non, so both names have the same effect.
    ''' </summary>
    Public Sub SMain_Non2()
        SMain_Non()
    End Sub
#End Region

    Private Sub MDI_hostForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' firstN is the highest index of the port-name array, for example 2 when three ports
        ' exist.
        optPorts = SerialPort.GetPortNames()
        firstN = UBound(optPorts)

        ' Puts the menus into their startup state: graphs disabled, run start and stop disabled,
        ' and not connected.
        graphFileMenu.Visible = False
        graph_False()
        Unten_STop_Start_False()
        Tuusin_setudan()
        Conect_Stp()
        Ope_Rec_Stp()
    End Sub

    Private Sub MDI_hostForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cleanup runs only if no earlier handler has cancelled the close; disabling every timer
        ' stops their ticks from running while the form is torn down.
        If e.Cancel = False Then
            Conect_Stp()
            Timer1.Enabled = False
            Timer2.Enabled = False
            Timer3.Enabled = False
            Timer4.Enabled = False
            Timer5.Enabled = False
            WaitTimer.Enabled = False
            OnCheckTimer.Enabled = False
            ScrollTimer.Enabled = False
        End If
    End Sub

End Class
