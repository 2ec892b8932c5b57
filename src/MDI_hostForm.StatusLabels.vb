' Sets the status-bar labels for recording and for the main COM port link, pairing each text with
' a background colour; disconnecting also closes the port.
Option Strict Off
Option Explicit On


Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

#Region "記録起動:停止"
    Private Sub Ope_Rec_Stp()
        ' Empty text with the default control colour blanks the recording indicator.
        Tool_REC_Status.Text = ""
        Tool_REC_Status.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub Ope_Rec_Str()
        Tool_REC_Status.Text = "記録中"
        Tool_REC_Status.BackColor = System.Drawing.Color.LightGreen
    End Sub


#End Region

#Region "MAIN PORT COM:状態"

    ''' <summary>
    ''' Public because it closes MsPort; it also re-enables auto-connect so a new link can be
    ''' requested.
    ''' </summary>
    Public Sub Conect_Stp()
        ToolcomStatus.Text = "通信切断"
        ToolcomStatus.BackColor = System.Drawing.SystemColors.Control
        自動接続ToolStripMenuItem.Enabled = True
        MsPort.Close()
    End Sub

    Private Sub Conect_str()
        ToolcomStatus.Text = "通信中"
        ToolcomStatus.BackColor = System.Drawing.Color.LightPink
        自動接続ToolStripMenuItem.Enabled = False
    End Sub


#End Region

End Class
