''' <summary>Lanleria as its users run it: its own process, a real window, File > Exit.</summary>
Public Class LanleriaProcessTests

    ''' <summary>
    ''' Run starts a program, reads its output until the stream closes, then waits for exit;
    ''' xdotool's search prints window ids, so an empty result means no match.
    ''' </summary>
    Private Shared Function Run(ByVal Program As String, ByVal Arguments As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Output As String = P.StandardOutput.ReadToEnd
            P.WaitForExit()
            Return Output.Trim
        End Using
    End Function

    <Fact>
    Public Sub Start_OpensTitledWindowLogsStartAndFileExitEndsIt()
        ' Setting MONO_TRACE_LISTENER to Console.Out sends trace output to standard output, where
        ' the start line is checked.
        Dim Info As New ProcessStartInfo("mono", "Lanleria.exe") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath}
        Info.EnvironmentVariables("MONO_TRACE_LISTENER") = "Console.Out"
        Using Lanleria As Process = Process.Start(Info)
            Dim Output As New Text.StringBuilder
            ' OutputDataReceived runs off the test thread, so the builder is locked both here and
            ' when it is read.
            AddHandler Lanleria.OutputDataReceived, Sub(s, e)
                                                        SyncLock Output
                                                            Output.AppendLine(e.Data)
                                                        End SyncLock
                                                    End Sub
            Lanleria.BeginOutputReadLine()
            Dim Window As String = ""
            ' The window title is polled up to 60 times, 500 ms apart, so startup gets about 30
            ' seconds.
            For i As Integer = 1 To 60
                Window = Run("xdotool", "search --name ""Lanleria Tag Initializer - Version 1.0.0.0""")
                If Window <> "" Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.NotEqual("", Window)
            Threading.Thread.Sleep(1000)
            ' The click at 28,12 inside the window is expected to open the File menu, and the x
            ' key to choose Exit.
            Run("xdotool", "mousemove --window " & Window & " 28 12 click 1")
            Threading.Thread.Sleep(1000)
            Run("xdotool", "key x")
            Assert.True(Lanleria.WaitForExit(15000), "File > Exit did not end the program")
            ' The second WaitForExit, without a timeout, also waits until the redirected output
            ' has been fully read, so Output holds every line.
            Lanleria.WaitForExit()
            Assert.Equal(0, Lanleria.ExitCode)
            SyncLock Output
                Assert.Contains("Starting: Lanleria Tag Initializer v1.0.0.0", Output.ToString)
            End SyncLock
        End Using
    End Sub

End Class
