' Stands in for SerialPort.DataReceived where the runtime never raises it (under Mono, whose SerialPort keeps the
' handler but nothing calls it). From the main window's Load on, a worker thread polls the open MsPort and, when bytes
' wait, calls the program's own MsPort_DataReceived, as Windows does from its own thread. On .NET it does nothing.
' Compiled into the program by a Compile item in src/winAppZENTEDEX.vbproj.
Imports System.Threading

Partial Public Class MDI_hostForm

    Private Sub MsPortPoll_Start(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Dim poller As New Thread(AddressOf MsPortPoll) With {.IsBackground = True, .Name = "MsPort DataReceived"}
        poller.Start()
    End Sub

    Private Sub MsPortPoll()
        Do Until IsDisposed
            Try
                If MsPort.IsOpen AndAlso MsPort.BytesToRead > 0 Then MsPort_DataReceived(MsPort, Nothing)
            Catch ex As Exception
                ' The port was closed meanwhile; Windows raises no event then either.
            End Try
            Thread.Sleep(10)
        Loop
    End Sub

End Class
