''' <summary>The editor started as the README starts it, in a process of its own.</summary>
Public Class EditorExitTests

    <Fact>
    Public Sub AltXEndsTheEditorNormallyWhileOtherProcessesCome()
        StartAndExit(Sub(window)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AltXEndsTheEditorNormallyAfterABalloonTip()
        ' The balloon made only some of the exits fail, so the try is repeated.
        For attempt As Integer = 1 To 4
            StartAndExit(Sub(window)
                             ' 工具 > 外观选择 > Vista shows a balloon from the tray icon. Until the
                             ' splash screen has gone, the keys may reach it instead.
                             Dim others As String() = Xdotool("search --name Vista").Split(CChar(vbLf))
                             Dim balloon As String = ""
                             For press As Integer = 1 To 6
                                 Xdotool("windowfocus " & window)
                                 Xdotool("key alt+t Down Right Return")
                                 Threading.Thread.Sleep(3000)
                                 balloon = Xdotool("search --name Vista").Split(CChar(vbLf)).Except(others).FirstOrDefault
                                 If balloon <> "" Then Exit For
                             Next
                             Assert.NotEqual("", balloon)
                         End Sub)
        Next
    End Sub

    ''' <summary>Starts the editor, does the job in its window, then presses Alt+X until it has ended.</summary>
    Private Sub StartAndExit(ByVal job As Action(Of String))
        Dim start As New ProcessStartInfo("mono", "uLrcEditor.exe") With {.WorkingDirectory = Suite, .UseShellExecute = False}
        start.EnvironmentVariables("MONO_PATH") = String.Join(":", Suite, Path.Combine(Suite, "Plugin"), Path.Combine(Suite, "Tools"))
        ' Editor windows already on the display, such as the other tests', are not this editor's.
        Dim others As String() = Xdotool("search --name ^uLrcEditor.").Split(CChar(vbLf))
        Dim logs As String = Path.Combine(Suite, "Log")
        Dim oldLogs As String() = If(Directory.Exists(logs), Directory.GetFiles(logs), {})
        Using editor As Process = Process.Start(start)
            Dim window As String = WaitForWindow("^uLrcEditor.", others)
            Assert.NotEqual("", window)
            job(window)
            ' Until the splash screen has gone, the key may reach it instead, so it is pressed again.
            ' Meanwhile other processes start and end, as on a busy machine.
            Dim busy As Process = StartBusy()
            For attempt As Integer = 1 To 6
                Xdotool("windowfocus " & window)
                Xdotool("key alt+x")
                If editor.WaitForExit(5000) Then Exit For
            Next
            Dim ended As Boolean = editor.HasExited
            If Not ended Then editor.Kill()
            busy.Kill()
            Assert.True(ended)
            Assert.Equal(0, editor.ExitCode)
            Assert.Contains("退出程序", File.ReadAllText(Directory.GetFiles(logs).Except(oldLogs).Single))
        End Using
    End Sub
End Class
