' Partial form class that declares, as WithEvents fields, numbered sets of labels (Seg, TIM, PID,
' SS and BUZ) sharing a numeric suffix, the panels between them, two combo boxes, three radio
' buttons and back/next buttons. It also holds the form's paging counters, an array of
' SegChartClass charts, and unsized arrays through which code can reach those controls by index
' instead of by name.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FmSegGraph
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls come in sets sharing a suffix, so LabSeg15, LabTIM15, LabPID15 and LabSS15 form one
    ''' set; code that adds a set must add each of its labels.
    ''' </summary>
    Friend WithEvents LabTIM14 As System.Windows.Forms.Label
    Friend WithEvents LabSeg14 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents LabSS15 As System.Windows.Forms.Label
    Friend WithEvents LabPID15 As System.Windows.Forms.Label
    Friend WithEvents LabTIM15 As System.Windows.Forms.Label
    Friend WithEvents LabSeg15 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents LabSS16 As System.Windows.Forms.Label
    Friend WithEvents LabPID16 As System.Windows.Forms.Label
    Friend WithEvents LabTIM16 As System.Windows.Forms.Label
    Friend WithEvents LabSeg16 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents LabSS17 As System.Windows.Forms.Label
    Friend WithEvents LabPID17 As System.Windows.Forms.Label
    Friend WithEvents LabTIM17 As System.Windows.Forms.Label
    Friend WithEvents LabSeg17 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents LabSS18 As System.Windows.Forms.Label
    Friend WithEvents LabPID18 As System.Windows.Forms.Label
    Friend WithEvents LabTIM18 As System.Windows.Forms.Label
    Friend WithEvents LabSeg18 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents LabSS19 As System.Windows.Forms.Label
    Friend WithEvents LabPID19 As System.Windows.Forms.Label
    Friend WithEvents LabTIM19 As System.Windows.Forms.Label
    Friend WithEvents LabSeg19 As System.Windows.Forms.Label
    Friend WithEvents CmbTime As System.Windows.Forms.ComboBox
    Friend WithEvents CmbYmax As System.Windows.Forms.ComboBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These three radio buttons are declared together, and are listed in the order 5, 20, 10
    ''' rather than by number.
    ''' </summary>
    Friend WithEvents seg_5 As System.Windows.Forms.RadioButton
    Friend WithEvents seg_20 As System.Windows.Forms.RadioButton
    Friend WithEvents seg_10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents BtnNextSegment As System.Windows.Forms.Button
    Friend WithEvents BtnBackSegment As System.Windows.Forms.Button
    ''' <summary>
    ''' The BUZ labels run from LabBUZ0 to LabBUZ19, which is 20 labels and matches objNum.
    ''' </summary>
    Friend WithEvents LabBUZ0 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ1 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ2 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ3 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ4 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ5 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ6 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ7 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ8 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ9 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ10 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ11 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ12 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ13 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ14 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ15 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ16 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ17 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ18 As System.Windows.Forms.Label
    Friend WithEvents LabBUZ19 As System.Windows.Forms.Label

#Region "プライベート変数"
    ''' <summary>
    ''' Both flags are Public, so code outside this class can read and set them; being Boolean
    ''' fields, they start as False.
    ''' </summary>
    Public gbThisFormFlag As Boolean
    Public gbShowForm As Boolean
    Private mPageCnt As Integer         'ラベル位置に合わせた、グラフページカウンタ
    ''' <summary>
    ''' mPageStr is Integer like mPageCnt and starts at 0 until code assigns it.
    ''' </summary>
    Private mPageStr As Integer
    Private mSegCnt As Integer         'セグメント選択中でない場合、スキップするための回数
    Private mSegUnit As Integer
#End Region

#Region "テンポラリ"
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until code sizes it; indexing it
    ''' before that throws.
    ''' </summary>
    Protected TempSegGraph() As SegChartClass   'セグメント一括グラフ表示用

    Const GRAPHS_ALL As Short = 2 '---ﾃﾞﾊﾞｯｸﾞ用
#End Region
    ''' <summary>
    ''' objNum is 20, which equals the count of LabBUZ labels.
    ''' </summary>
    Const objNum As Short = 20
    ''' <summary>
    ''' These public fields start as False and Nothing respectively, so code comparing befCmbX or
    ''' befCmbY must allow for Nothing before the first assignment.
    ''' </summary>
    Public gXsize_Change As Boolean
    Public gYsize_Change As Boolean
    Public befCmbX As String
    Public befCmbY As String

#Region "コントロール配列要素"
    ''' <summary>
    ''' Each array is unsized and stays Nothing until filled; once filled, an index selects one
    ''' control of a set instead of naming its field.
    ''' </summary>
    Private pLabSeg() As System.Windows.Forms.Label
    Private pLabTIM() As System.Windows.Forms.Label
    Private pLabPID() As System.Windows.Forms.Label
    Private pLabSS() As System.Windows.Forms.Label
    Private pLabBUZ() As System.Windows.Forms.Label
    Private pPanel() As System.Windows.Forms.Panel
#End Region
    ''' <summary>
    ''' panelWidth and panelLocation are also unsized, so both must be sized before any element is
    ''' read or written.
    ''' </summary>
    Private panelWidth() As Integer
    Private panelLocation() As PosPoint
End Class
