Imports System.Drawing.Printing

''' <summary>
''' Printing (File > 印刷 / 印刷プレビュー): the active window is captured from the screen and Pd1 draws it into the
''' page's margins keeping its proportions. Needs a printer for the page settings: test.sh sets up cups-pdf's queue.
''' </summary>
Public Class PrintTests
    ''' <summary>Shows the main window at the given size with the pointer over it (no window manager: the
    ''' foreground window is the one under the pointer), runs the test and gives the window its bounds back.</summary>
    Private Shared Sub WithHostShown(size As Size, test As Action(Of MDI_hostForm))
        Dim host = UI.Start()
        Dim oldBounds = host.Bounds
        Try
            host.Bounds = New Rectangle(New Point(0, 0), size)
            Cursor.Position = New Point(size.Width \ 2, size.Height \ 2)
            UI.Pump(1500)
            test(host)
        Finally
            host.Bounds = oldBounds
        End Try
    End Sub

    ''' <summary>Renders Pd1's pages as the program prints them, with a preview controller instead of the printer.</summary>
    Private Shared Function RenderPages(host As MDI_hostForm, print As Action) As PreviewPageInfo()
        Dim pc As New PreviewPrintController()
        Dim old = host.Pd1.PrintController
        host.Pd1.PrintController = pc
        Try
            print()
        Finally
            host.Pd1.PrintController = old
        End Try
        Return If(pc.GetPreviewPageInfo(), {})
    End Function

    ''' <summary>The page holds the window's screen pixels in the margins, scaled to fit, proportions kept.</summary>
    Private Shared Sub AssertPageHoldsWindow(page As Bitmap, screen As Bitmap)
        Dim m As New Rectangle(100, 100, page.Width - 200, page.Height - 200) ' default margins: 1 inch
        Dim scale = Math.Min(m.Width / screen.Width, m.Height / screen.Height)
        Dim fit As New Rectangle(m.X, m.Y, CInt(screen.Width * scale), CInt(screen.Height * scale))
        Using expected As New Bitmap(page.Width, page.Height), g = Graphics.FromImage(expected)
            g.Clear(Color.White)
            g.DrawImage(screen, fit)
            Dim off = 0
            For y = 0 To page.Height - 1 Step 3
                For x = 0 To page.Width - 1 Step 3
                    Dim a = page.GetPixel(x, y), b = expected.GetPixel(x, y)
                    If Math.Abs(CInt(a.R) - b.R) + Math.Abs(CInt(a.G) - b.G) + Math.Abs(CInt(a.B) - b.B) > 24 Then off += 1
                Next
            Next
            Assert.True(off < page.Width * page.Height \ 9 \ 100, off & " page pixels differ from the window")
        End Using
    End Sub

    Private Shared Function Screenshot(r As Rectangle) As Bitmap
        Dim b As New Bitmap(r.Width, r.Height)
        Using g = Graphics.FromImage(b)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub PreviewShowsThePageOfTheActiveWindow()
        UI.Run(Sub()
                   WithHostShown(New Size(1000, 700),
                       Sub(host)
                           Dim screen = Screenshot(host.RectangleToScreen(host.ClientRectangle))
                           ' The preview's Load handler closes it and Timer5 opens it again until its set-up is
                           ' done: answer every showing until it stays down.
                           Dim shown = 0
                           Dim poll As New Timer With {.Interval = 100}
                           AddHandler poll.Tick, Sub()
                                                     If host.PrintPreviewDialog1.Visible Then shown += 1 : host.PrintPreviewDialog1.Close()
                                                 End Sub
                           poll.Start()
                           host.PrintPreviewToolStripMenuItem.PerformClick()
                           Dim until = DateTime.Now.AddSeconds(15)
                           Do While (shown = 0 OrElse host.Timer5.Enabled OrElse host.PrintPreviewDialog1.Visible) AndAlso DateTime.Now < until
                               UI.Pump(100)
                           Loop
                           poll.Dispose()
                           Assert.True(shown > 0, "the preview was not shown")
                           Assert.Same(host.Pd1, host.PrintPreviewDialog1.Document)
                           Dim pages = RenderPages(host, Sub() host.Pd1.Print())
                           Assert.Single(pages)
                           AssertPageHoldsWindow(CType(pages(0).Image, Bitmap), screen)
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintSendsThePageOnOkOnly()
        UI.Run(Sub()
                   ' A tall window fills the margins' height, a wide one their width.
                   For Each size In {New Size(400, 900), New Size(1000, 500)}
                       WithHostShown(size,
                           Sub(host)
                               Dim screen = Screenshot(host.RectangleToScreen(host.ClientRectangle))
                               UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.Cancel)
                               Assert.Empty(RenderPages(host, Sub() host.PrintToolStripMenuItem.PerformClick()))
                               UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK)
                               Dim pages = RenderPages(host, Sub() host.PrintToolStripMenuItem.PerformClick())
                               Assert.Single(pages)
                               AssertPageHoldsWindow(CType(pages(0).Image, Bitmap), screen)
                           End Sub)
                   Next
               End Sub)
    End Sub
End Class
