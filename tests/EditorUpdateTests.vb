Imports System.Net
Imports uLrcEditor

''' <summary>
''' The collection name puts this class with the other tests of the "Editor" collection, so xUnit
''' runs them one at a time and they share one started EditorFixture.
''' </summary>
<Collection("Editor")>
Public Class EditorUpdateTests
    Inherits EditorTestBase

    ''' <summary>
    ''' The fixture goes to EditorTestBase, and its Started value is used below to find the folder
    ''' of the running editor.
    ''' </summary>
    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    ''' <summary>Serves a copy of the stand-in update server's folder on a free local port, as the README does.</summary>
    Private Shared Function StartServer(ByVal news As String) As KeyValuePair(Of Process, String)
        ' Each call copies into its own new folder, so the notes written for one test never reach
        ' the suite's copy or another test's server.
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "ulrcedit"))
        File.Copy(Path.Combine(Suite, "UpdateServer", "ulrcedit", "updata.cab"), Path.Combine(folder, "ulrcedit", "updata.cab"))
        File.WriteAllText(Path.Combine(folder, "ulrcedit", "What is new.txt"), news)
        ' Binding to port 0 lets the system pick a free port, and the probe is stopped so that
        ' python's server can bind that same port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory " & folder) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' The address ends in a slash, so CheckUpdate can append the file names straight onto it.
        Dim address As String = "http://127.0.0.1:" & port & "/ulrcedit/"
        ' python3 needs a moment to bind, so this retries a plain connection until one succeeds,
        ' within WaitFor's 20 seconds. The editor's first request then finds the server listening.
        WaitFor(Function()
                    Try
                        Using client As New Sockets.TcpClient("127.0.0.1", port)
                            Return True
                        End Using
                    Catch ex As Sockets.SocketException
                        Return False
                    End Try
                End Function)
        ' Key is the server process, which the caller must kill in its Finally block; Value is the
        ' base address.
        Return New KeyValuePair(Of Process, String)(server, address)
    End Function

    ''' <summary>Points the editor at the server and opens Plugin > 更新.</summary>
    Private Shared Function CheckUpdate(ByVal address As String) As FormUpdata
        ' The space in the notes file's name is written as %20 so that the setting holds a valid
        ' URI.
        uLrcEditor.My.Settings.NewsURI = address & "What%20is%20new.txt"
        uLrcEditor.My.Settings.upAppURI = address & "updata.cab"
        Click(Editor.iPlugUpdata)
        ' This is the form's default instance, the one the menu item showed, so the test reads the
        ' labels of the window the editor opened.
        Return uLrcEditor.My.MyProject.Forms.FormUpdata
    End Function

    <Fact>
    Public Sub ANewerVersionShowsItsNotesAndFetchesTheUpdater()
        ' The updater is deleted first, so the byte comparison after Run proves this run
        ' downloaded it.
        Dim updater As String = Path.Combine(Started.Folder, "Uleupdata.exe")
        File.Delete(updater)
        Dim server As KeyValuePair(Of Process, String) = StartServer("@=1.0.1.0" & vbLf & "fixed things" & vbLf & "@=1.0.0.0" & vbLf)
        ' The check looks for a running updater while other processes start and end.
        Dim busy As Process = StartBusy()
        Try
            Run(Sub()
                    Dim update As FormUpdata = CheckUpdate(server.Value)
                    Assert.Equal("软件版本:1.0.0.0", update.LabelvNow.Text)
                    ' The check and download run while the UI thread is free, so WaitFor pumps
                    ' messages until the progress reaches 100 and the update button turns on.
                    WaitFor(Function() update.ButtonUpdata.Enabled And update.ProgressTotal.Properties.Value = 100)
                    Assert.Equal("@=1.0.1.0" & vbNewLine & "fixed things" & vbNewLine, update.LabelwNew.Text)
                    ' The background button only hides the form; the menu item below must bring
                    ' the same instance back.
                    update.ButtonBackground.PerformClick()
                    Assert.False(update.Visible)
                    Editor.MenuNShowUpdata.PerformClick()
                    Assert.True(update.Visible)
                    update.Close()
                End Sub)
            ' The downloaded updater must match the served cab byte for byte, and it is read only
            ' after Run has returned.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Suite, "UpdateServer", "ulrcedit", "updata.cab")), File.ReadAllBytes(updater))
        Finally
            ' Both helper processes are killed even when an assertion fails, so no server keeps
            ' its port and no busy loop keeps running.
            busy.Kill()
            server.Key.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TheSameVersionIsUpToDateAndNoServerFails()
        ' The same version, written otherwise: numbers, not text, are compared.
        Dim server As KeyValuePair(Of Process, String) = StartServer("@=1.0.00.0" & vbLf)
        Try
            Run(Sub()
                    Dim update As FormUpdata = CheckUpdate(server.Value)
                    ' The total-progress label changes to its finished text when the check ends,
                    ' and only then are the message and button state asserted.
                    WaitFor(Function() update.LabelTotal.Text = "总体进度: 完成")
                    Assert.Equal("您的软件已经是最新版本,不需要升级", update.LabelDownloading.Text)
                    Assert.False(update.ButtonUpdata.Enabled)
                    update.Close()
                End Sub)
        Finally
            server.Key.Kill()
            ' Waiting for the exit closes the port before the second check, so that check meets a
            ' refused connection rather than a server that is still shutting down.
            server.Key.WaitForExit()
        End Try
        ' The same address with no server behind it must end in the failure label and not hang the
        ' form.
        Run(Sub()
                Dim update As FormUpdata = CheckUpdate(server.Value)
                WaitFor(Function() update.LabelTotal.Text = "更新失败")
                ' The log entry may land after the label changes, so the test waits for it too;
                ' AndAlso keeps the log from being read before it exists.
                WaitFor(Function() File.Exists(ModuleInit.LogFile) AndAlso File.ReadAllText(ModuleInit.LogFile).Contains("更新失败:"))
                update.Close()
            End Sub)
    End Sub
End Class
