Public Class ChartClass
    Public Enum eGraphKinds
        e設定温度 = 0
        eプロセス温度 = 1
        e真空値 = 2
    End Enum
    Public pChartKinds As eGraphKinds
    Public Sub initialize(ByVal def As PictureBox)
    End Sub
    Public Sub initial_set(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, ByVal Ynotch As Integer, ByVal CmbTxt As String)
    End Sub
    Public Sub reInitial(ByVal ChartLeft As Integer, ByVal ChartHeight As Integer, ByVal ChartRight As Integer, ByVal Col As Integer, ByVal Xnotch As Integer, ByVal Ynotch As Integer, ByVal CmbTxt As String)
    End Sub
    Public Sub cls_pic(ByVal i As Short)
    End Sub
    Public Sub DrawLineGraph(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)
    End Sub
    Public Sub DrawLineGraph2(ByVal X As Single, ByVal Y As Single, ByVal drawCol As Color, ByVal i As Short)
    End Sub
End Class
