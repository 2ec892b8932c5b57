''' <summary>
''' Tests the Help menu against whatever this machine registers as its browser, so the same tests
''' pass with or without one. MachineBrowser reads the x-www-browser alternative and is the expected
''' answer both for FindAssociatedExecutable and for ヘルプ, which must launch the browser in each
''' round when one is registered and otherwise bring up the お願い message. ProcessWithArgument spots a
''' launched browser by the page path in its command line.
''' </summary>
Public Class HelpTests
    ''' <summary>The program this machine registers as x-www-browser (update-alternatives' Value), "" when none.</summary>
    Private Shared Function MachineBrowser() As String
        ' Standard error is redirected too, so whatever the query prints there stays out of the
        ' test output; only standard output is parsed.
        Dim info As New Diagnostics.ProcessStartInfo("update-alternatives", "--query x-www-browser") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Diagnostics.Process.Start(info)
            ' Output is read to the end before WaitForExit, so a full pipe cannot stall the wait.
            Dim lines = p.StandardOutput.ReadToEnd().Split(ChrW(10))
            p.WaitForExit()
            Dim value = Array.Find(lines, Function(l) l.StartsWith("Value: "))
            ' Substring(7) drops the seven characters of "Value: ", so "Value: /usr/bin/b" gives
            ' "/usr/bin/b"; no Value line gives "".
            Return If(value Is Nothing, "", value.Substring(7))
        End Using
    End Function

    ''' <summary>The running process that has arg among its arguments, or Nothing.</summary>
    Private Shared Function ProcessWithArgument(arg As String) As Diagnostics.Process
        Return Array.Find(Diagnostics.Process.GetProcesses(),
                          Function(p)
                              Try
                                  ' cmdline holds the arguments separated by NUL characters;
                                  ' requiring an index above 0 skips element 0, the program
                                  ' itself. A process that ends while being read throws
                                  ' IOException and is passed over.
                                  Return Array.IndexOf(File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)), arg) > 0
                              Catch ex As IOException
                                  Return False
                              End Try
                          End Function)
    End Function

    ''' <summary>Help > ヘルプ opens the page shipped beside the .exe in the machine's browser; with none, the program says so.</summary>
    <Fact>
    Public Sub HelpOpensThePageInTheMachinesBrowser()
        Dim browser = MachineBrowser()
        Dim saved = Module1.AppPath
        Dim exeDir = Path.GetDirectoryName(GetType(MDI_hostForm).Assembly.Location)
        Dim page = Path.Combine(exeDir, "ZENTEDEX-75Plus通信ｿﾌﾄHelp", "ZENTEDEX-75Plus通信ｿﾌﾄHelp.html")
        Assert.Contains("<title>" & Module1.TypeName & " Version " & Module1.Version & "</title>", File.ReadAllText(page))
        Dim message As String = Nothing
        Dim opened = 0
        UI.Run(Sub()
                   UI.Start()
                   ' AppPath is pointed at the assembly's folder, where the help folder was just
                   ' checked, and restored after both rounds.
                   Module1.AppPath = exeDir
                   ' Twice: after the user has closed the browser, ヘルプ opens it again.
                   For round = 1 To 2
                       ' Records the title of any message box instead of blocking; disposed after
                       ' each round so the answer does not linger.
                       Dim poll = UI.OnNextDialog(Sub(f)
                                                      message = f.Text
                                                      f.DialogResult = DialogResult.OK
                                                  End Sub)
                       UI.Host.ContentsToolStripMenuItem.PerformClick()
                       For i = 1 To 50
                           UI.Pump(100)
                           Dim shown = ProcessWithArgument(page)
                           If shown IsNot Nothing Then
                               ' Killing the browser stands in for the user closing it, so the
                               ' second round checks that ヘルプ opens it again.
                               shown.Kill()
                               UI.Pump(500)
                               opened += 1
                           End If
                           If shown IsNot Nothing OrElse message IsNot Nothing Then Exit For
                       Next
                       poll.Dispose()
                   Next
                   Module1.AppPath = saved
               End Sub)
        Assert.Equal(If(browser = "", 0, 2), opened)
        Assert.Equal(If(browser = "", "お願い", Nothing), message)
    End Sub

    ''' <summary>The look-up answers the machine's browser for .html and .htm; an extension nobody opens gives "".</summary>
    <Fact>
    Public Sub FindAssociatedExecutableAnswersTheMachinesAssociation()
        Dim browser = MachineBrowser()
        Assert.Equal(browser, MDI_hostForm.FindAssociatedExecutable(".html"))
        Assert.Equal(browser, MDI_hostForm.FindAssociatedExecutable(".htm"))
        Assert.Equal("", MDI_hostForm.FindAssociatedExecutable(".zzz"))
    End Sub

    ''' <summary>Help > バージョン情報 shows the name, the version and the picture; OK closes it.</summary>
    <Fact>
    Public Sub AboutShowsNameAndVersion()
        UI.Run(Sub()
                   UI.Start().AboutToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   Dim about = DirectCast(Application.OpenForms("ver_Form"), ver_Form)
                   Assert.True(about.Visible)
                   Assert.Contains(Module1.TypeName, about.Label1.Text)
                   Assert.EndsWith(Module1.Version, about.Label1.Text)
                   Assert.NotNull(about.PictureBox1.Image)
                   about.Button1.PerformClick()
                   UI.Pump(100)
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub
End Class
