Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Linq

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
            ' A page pixel matches when its brightness lies in the range of the window's pixels around it, so that the
            ' printer's own resampling, which blurs the edges, passes.
            Dim off = 0
            For y = 1 To page.Height - 2 Step 3
                For x = 1 To page.Width - 2 Step 3
                    Dim lo = 765, hi = 0
                    For dy = -1 To 1
                        For dx = -1 To 1
                            Dim p = expected.GetPixel(x + dx, y + dy)
                            lo = Math.Min(lo, CInt(p.R) + p.G + p.B)
                            hi = Math.Max(hi, CInt(p.R) + p.G + p.B)
                        Next
                    Next
                    Dim a = page.GetPixel(x, y)
                    If CInt(a.R) + a.G + a.B < lo - 24 OrElse CInt(a.R) + a.G + a.B > hi + 24 Then off += 1
                Next
            Next
            Assert.True(off < page.Width * page.Height \ 9 \ 100, off & " page pixels differ from the window")
        End Using
    End Sub

    ''' <summary>cups-pdf's output folder: ~/PDF of the printing user, from the password file (the tests' HOME is their own).</summary>
    Private Shared ReadOnly PdfFolder As String = Path.Combine(File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5), "PDF")

    Private Shared Function Printed() As String()
        Return If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf"), {})
    End Function

    ''' <summary>Pumps until the printer holds one PDF more than before; returns its page rendered at 100 dpi (Ghostscript, cups-pdf's own).</summary>
    Private Shared Function PrintedPage(before As String()) As Bitmap
        Dim until = DateTime.Now.AddSeconds(30)
        Do While Printed().Length = before.Length AndAlso DateTime.Now < until
            UI.Pump(200)
        Loop
        UI.Pump(2000)
        Dim added = Printed().Except(before).ToArray()
        Assert.Single(added)
        Dim png = Path.GetTempFileName()
        Using gs = Process.Start("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=png16m -r100 -sOutputFile=" & png & " """ & added(0) & """")
            gs.WaitForExit()
        End Using
        Using b As New Bitmap(png)
            Return New Bitmap(b)
        End Using
    End Function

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
                           ' Each showing is left up for a second, as a user looks at the page, so that it is drawn.
                           Dim shown = 0, ticks = 0
                           Dim poll As New Timer With {.Interval = 100}
                           AddHandler poll.Tick, Sub()
                                                     If host.PrintPreviewDialog1.Visible Then ticks += 1
                                                     If ticks = 10 Then ticks = 0 : shown += 1 : host.PrintPreviewDialog1.Close()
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
                           ' 印刷 after the preview still sends the page to the printer.
                           Dim before = Printed()
                           UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK)
                           host.PrintToolStripMenuItem.PerformClick()
                           AssertPageHoldsWindow(PrintedPage(before), screen)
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
                               Dim before = Printed()
                               UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.Cancel)
                               host.PrintToolStripMenuItem.PerformClick()
                               UI.OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK)
                               host.PrintToolStripMenuItem.PerformClick()
                               AssertPageHoldsWindow(PrintedPage(before), screen)
                           End Sub)
                   Next
               End Sub)
    End Sub
End Class
