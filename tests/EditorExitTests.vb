''' <summary>The editor started as the README starts it, in a process of its own.</summary>
Public Class EditorExitTests

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = tool.StandardOutput.ReadToEnd
            tool.WaitForExit()
            Return output.Trim
        End Using
    End Function

    <Fact>
    Public Sub AltXEndsTheEditor()
        Dim start As New ProcessStartInfo("mono", "uLrcEditor.exe") With {.WorkingDirectory = Suite, .UseShellExecute = False}
        start.EnvironmentVariables("MONO_PATH") = String.Join(":", Suite, Path.Combine(Suite, "Plugin"), Path.Combine(Suite, "Tools"))
        Using editor As Process = Process.Start(start)
            ' The editor's window is there, and the tip window that InitLoad opens beside it.
            Dim window As String = ""
            Dim until As DateTime = DateTime.Now.AddSeconds(30)
            While (window = "" Or Xdotool("search --name ^VelleVik.DailyTip$") = "") And DateTime.Now < until
                Threading.Thread.Sleep(500)
                window = Xdotool("search --name ^uLrcEditor.").Split(CChar(vbLf))(0)
            End While
            Assert.NotEqual("", window)
            ' Until the splash screen has gone, the key may reach it instead, so it is pressed again.
            For attempt As Integer = 1 To 6
                Xdotool("windowfocus " & window)
                Xdotool("key alt+x")
                If editor.WaitForExit(5000) Then Exit For
            Next
            Assert.True(editor.HasExited)
        End Using
    End Sub
End Class
