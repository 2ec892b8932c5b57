' Declares the fields and constants behind a chart form: arrays of temperature graph data and
' event data, fixed layout offsets, thirteen Y-axis label strings, and the vertical positions of
' the status graph rows. The Dispose override tears down the designer's component container before
' handing off to the base form. Public flags and counters sit beside the graph arrays so other
' code can read or set them directly.
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FmChart
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; when disposing is False, nothing
        ' here touches the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the form's own resources are released on both
        ' paths.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region " 変数定義 "

    '*********************************************************************
    ' 変数定義

    Public gbThisFormFlag As Boolean            ' このフォームを開いている時、True
    Public gbShowForm As Boolean                ' このフォームを開いた時、2度開くのを防ぐフラグ
    Public tFlg As Integer                      ' 時間中かのフラグ  

    ''' <summary>
    ''' Both arrays are declared without bounds, so each stays Nothing until it is given a size.
    ''' </summary>
    Protected TempDataGraph() As ChartClass     ' 温度グラフ表示用客先
    Protected EventGraph() As EventClass        ' イベントデータ格納用構造体

    '定数定義
    Private Const ChartLeft As Short = 30       ' グラフの開始位置(X)
    Private ChartRight As Integer               ' グラフの開始位置(右)
    Public Const ChartHeight As Short = 13      ' グラフの開始位置(Y)

    Private Const Page As Short = 660
    Private Const Col As Short = 66
    Private Const So As Short = 55              ' ssvの表示位置 

    Private Const Maxpic As Integer = 32670
    Private Const sec As Short = 60

    Private Scha As Integer                     ' 方眼と方眼の間隔
    Private Lcha As Integer                     ' ラベルと目盛り 
    Private amari As Integer


    Private cTxtmb As String


    'Y軸ラベル表示
    Private Const t1 As String = "10000"
    Private Const t2 As String = "5000"
    Private Const t3 As String = "2000"
    Private Const t4 As String = "1000"
    Private Const t5 As String = "500"
    Private Const t6 As String = "200"
    Private Const t7 As String = "100"
    Private Const t8 As String = "50"
    Private Const t9 As String = "20"
    Private Const t10 As String = "10"
    Private Const t11 As String = "5"
    Private Const t12 As String = "2"
    Private Const t13 As String = "1"

    Public totalh As Integer                    ' 現在の時間
    '定数定義
    Private Const MinTmp As Short = 373                     ' カットする温度
    Private Const TmpDrPo As Single = 0.3                   ' ｸﾞﾗﾌポイント数
    Private Const VacDrPo As Single = 0.12                  ' ｸﾞﾗﾌポイント数

    Private Const VacF As Short = 35                        '状態グラフ表示位置Y
    Private Const VacN As Short = 21                        '状態グラフ表示位置Y
    ''' <summary>
    ''' Each row's F and N positions are 30 below the previous row's, so VacF 35 leads to 65, 95,
    ''' 125, 155 and 185, and every N value stays 14 less than its F partner.
    ''' </summary>
    Private Const RelF As Short = VacF + 30                      '状態グラフ表示位置Y
    Private Const RelN As Short = VacN + 30                      '状態グラフ表示位置Y
    Private Const Gs1F As Short = RelF + 30                 '状態グラフ表示位置Y
    Private Const Gs1N As Short = RelN + 30                 '状態グラフ表示位置Y
    Private Const Gs2F As Short = Gs1F + 30                 '状態グラフ表示位置Y
    Private Const Gs2N As Short = Gs1N + 30                 '状態グラフ表示位置Y
    Private Const Ev1F As Short = Gs2F + 30                 '状態グラフ表示位置Y
    Private Const Ev1N As Short = Gs2N + 30                 '状態グラフ表示位置Y
    Private Const Ev2F As Short = Ev1F + 30                 '状態グラフ表示位置Y
    Private Const Ev2N As Short = Ev1N + 30                 '状態グラフ表示位置Y

    Private Const GRAPHS_ALL As Short = 3           ' 温度と時間 3
    Private Const labMax As Short = 13             '全データの数を数える
    Protected Const ENDOCLASS As Short = 6         ' 時間毎の分類グラフ種類
    Private Const KINDMAX As Short = 5             ' イベントの種類       

    Public gXsize_Change As Boolean             ' 横拡大
    Public gYsize_Change As Boolean             ' 縦拡大  

    Public CountTi As Short
    Public CountEv As Short

    ''' <summary>
    ''' These label arrays, like the graph arrays, are Nothing until sized.
    ''' </summary>
    Public pLabDisp() As Label            ' データのラベル配列     
    Public txtLabDisp() As Label            ' データのラベル配列            
    Private pLabEVobj() As Label            ' イベントラベル配列  

    Private pScrWidth As Integer

    Private cbar As String                  ''ステータスバー　ToolStaripStatusStripに使用

#End Region

End Class
