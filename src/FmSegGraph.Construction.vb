' Sets up the segment graph form: the constructor runs designer setup, resets shared form-state
' flags, creates three chart objects that all draw on the same picture box with identical initial
' settings, gives each a chart kind, then sets the segment paging buttons from the current page
' index.
Option Explicit On
Partial Public Class FmSegGraph
    Inherits System.Windows.Forms.Form

    Public WithEvents LabSeg0 As System.Windows.Forms.Label

    Protected WithEvents LbY4 As System.Windows.Forms.Label
    Protected WithEvents LbY3 As System.Windows.Forms.Label
    Protected WithEvents LbY2 As System.Windows.Forms.Label
    Protected WithEvents LbY1 As System.Windows.Forms.Label

#Region "フィールド変数"

    Dim mFlag As Boolean = False     '画面内の レリーズナンバー、タイトル更新 イベントの制御用
    Dim mFormLoad As Boolean = False '画面内の テキスト更新 イベントの制御用

#End Region

#Region "フォームロード処理"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        gbThisFormFlag = True
        gbShowForm = False
        gXsize_Change = False
        gYsize_Change = False

        ' Gパターン描画用クラスの定義
        ReDim TempSegGraph(2)
        Dim lp As Integer
        ' Each of the three charts is created and configured in the same way; they differ only in
        ' the kind assigned below.
        For lp = 0 To 2
            TempSegGraph(lp) = New SegChartClass
            TempSegGraph(lp).initialize(Me.upPict)                  ' 座標系をもつpictureboxを設定
            TempSegGraph(lp).initial_set(900, 900, 20, 6)
        Next
        ' 温度による色設定
        TempSegGraph(0).pChartKinds = SegChartClass.eGraphKinds.e設定温度
        TempSegGraph(1).pChartKinds = SegChartClass.eGraphKinds.eプロセス温度
        TempSegGraph(2).pChartKinds = SegChartClass.eGraphKinds.e未定義

        ' A negative or zero page index is clamped to 0 and Back is disabled; any positive index
        ' enables Next instead.
        If mPageStr <= 0 Then
            mPageStr = 0
            BtnBackSegment.Enabled = False
        Else
            BtnNextSegment.Enabled = True
        End If

    End Sub

#End Region

End Class
