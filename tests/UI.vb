Imports System.Collections.Concurrent
Imports System.Threading

' All tests share the one UI thread and the one main window, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one long-lived UI thread: the program's default form instances (My.Forms) are per thread,
''' so every test must reach the same MDI_hostForm from the same thread.
''' </summary>
Public NotInheritable Class UI
    Private Shared ReadOnly work As New BlockingCollection(Of Action)()
    Private Shared ReadOnly worker As Thread = StartWorker()
    Private Shared ReadOnly waiting As New List(Of System.Windows.Forms.Timer)()

    Private Shared Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ' Forms left to the finalizer crash Mono's X11 driver at exit: dispose them on the UI thread first.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Run(Sub()
                                                                     For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                                                         f.Dispose()
                                                                     Next
                                                                 End Sub)
        Return t
    End Function

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Public Shared Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             ' A dialog a test waited for in vain must not answer the next test's.
                             For Each poll In waiting
                                 poll.Dispose()
                             Next
                             waiting.Clear()
                             finished.Set()
                         End Try
                     End Sub)
            ' A dialog that nobody answers would stop the whole run: after two minutes it is closed and the test fails.
            If Not finished.Wait(TimeSpan.FromMinutes(2)) Then
                Dim dialogs As New List(Of String)()
                For Each f As Form In Application.OpenForms
                    If f.Modal Then
                        dialogs.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                        f.BeginInvoke(New Action(AddressOf f.Close))
                    End If
                Next
                finished.Wait()
                failure = New TimeoutException("Timed out; open dialogs: " & String.Join(" | ", dialogs), failure)
            End If
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Pumps the UI thread's messages (timers, events) for the given time; call inside Run.</summary>
    Public Shared Sub Pump(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog that the code under test opens (a MessageBox or a form shown with ShowDialog):
    ''' the handler gets the dialog, fills it and sets its DialogResult. Call inside Run, before the action that
    ''' opens it; a Forms timer finds the dialog from within its modal loop. Returns that timer, for a caller to
    ''' dispose of when the dialog may not come.
    ''' </summary>
    Public Shared Function OnNextDialog(handler As Action(Of Form)) As System.Windows.Forms.Timer
        Dim before As New HashSet(Of Form)()
        For Each f As Form In Application.OpenForms
            before.Add(f)
        Next
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
        waiting.Add(poll)
        AddHandler poll.Tick, Sub()
                                  For Each f As Form In Application.OpenForms
                                      If f.Modal AndAlso f.Visible AndAlso Not before.Contains(f) Then
                                          waiting.Remove(poll)
                                          poll.Stop()
                                          poll.Dispose()
                                          handler(f)
                                          Return
                                      End If
                                  Next
                              End Sub
        poll.Start()
        Return poll
    End Function

    ''' <summary>
    ''' Starts the program anew as its own start does: every module's state as at start, then a new main window, shown.
    ''' Each test begins here, so that none depends on what another left. Call inside Run.
    ''' </summary>
    Public Shared Function Start() As MDI_hostForm
        Global.winAppZENTEDEX.My.MyProject.Forms.MDI_hostForm = Nothing
        For Each t In GetType(MDI_hostForm).Assembly.GetTypes()
            If t.IsDefined(GetType(CompilerServices.StandardModuleAttribute), False) Then
                For Each f In t.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                    If Not f.IsLiteral AndAlso Not f.IsInitOnly Then f.SetValue(Nothing, Nothing)
                Next
                t.TypeInitializer?.Invoke(Nothing, Nothing)
            End If
        Next
        Host.Show()
        ' Showing the window starts the controller search (Timer2): let it end, as a user waits for 通信中 or its message.
        Dim until = DateTime.Now.AddSeconds(15)
        Do
            Pump(100)
        Loop While Host.Timer2.Enabled AndAlso DateTime.Now < until
        Return Host
    End Function

    ''' <summary>The program's running main window, as the other forms reach it.</summary>
    Public Shared ReadOnly Property Host As MDI_hostForm
        Get
            Return Global.winAppZENTEDEX.My.MyProject.Forms.MDI_hostForm
        End Get
    End Property
End Class
