Imports System.Drawing.Printing

Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

#Region "印刷"
    '印刷：アクティブなウィンドウを取り込み、プリンタを選んで印刷する
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click, 印刷graphFileMenu.Click, PrintToolStripButton.Click
        '閉じたメニューを画面から消してから取り込む
        Application.DoEvents()
        memoryImage = CaptureActiveWindow()
        PrintDialog1.Document = Pd1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            'プレビューが残したコントローラーではなく、プリンタへ送るコントローラーで印刷する
            Pd1.PrintController = New StandardPrintController()
            Pd1.Print()
        End If
    End Sub

    '印刷プレビュー：アクティブなウィンドウを取り込み、プレビューを表示する
    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click, 印刷プレビューToolStripMenuItem.Click
        Application.DoEvents()
        memoryImage = CaptureActiveWindow()
        ' The preview renders through the same Pd1_PrintPage handler, which draws the image just
        ' captured.
        PrintPreviewDialog1.Document = Pd1
        DialogItem()
    End Sub

    '取り込んだ画像を余白の内側に縦横比を保って描く（1ページ）
    Private Sub Pd1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Pd1.PrintPage
        Dim m As Rectangle = e.MarginBounds
        ' The smaller ratio keeps the whole image inside the margins, scaling up or down. E.g.
        ' margins 650x900 and an image of 1300x600 give Min(0.5, 1.5) = 0.5, so it is drawn at
        ' 650x300.
        Dim scale As Double = Math.Min(m.Width / memoryImage.Width, m.Height / memoryImage.Height)
        ' Drawn from the margin's top-left corner, so any spare space stays to the right or below.
        ' HasMorePages is never set, so each print run is a single page.
        e.Graphics.DrawImage(memoryImage, m.X, m.Y, CInt(memoryImage.Width * scale), CInt(memoryImage.Height * scale))
    End Sub
#End Region

End Class
