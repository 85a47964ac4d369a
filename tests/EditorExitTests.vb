''' <summary>The editor started as the README starts it, in a process of its own.</summary>
Public Class EditorExitTests

    <Fact>
    Public Sub AltXEndsTheEditorNormallyWhileOtherProcessesCome()
        Dim start As New ProcessStartInfo("mono", "uLrcEditor.exe") With {.WorkingDirectory = Suite, .UseShellExecute = False}
        start.EnvironmentVariables("MONO_PATH") = String.Join(":", Suite, Path.Combine(Suite, "Plugin"), Path.Combine(Suite, "Tools"))
        ' Editor windows already on the display, such as the other tests', are not this editor's.
        Dim others As String() = Xdotool("search --name ^uLrcEditor.").Split(CChar(vbLf))
        Dim logs As String = Path.Combine(Suite, "Log")
        Dim oldLogs As String() = If(Directory.Exists(logs), Directory.GetFiles(logs), {})
        Using editor As Process = Process.Start(start)
            Dim window As String = WaitForWindow("^uLrcEditor.", others)
            Assert.NotEqual("", window)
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
