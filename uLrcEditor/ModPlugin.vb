' Runs an external plug-in program while the main form waits in the background. ShellPlugin stores
' the path in the shared WaitFileName, starts a worker thread on WaitForElse, hides the form and
' clears ShowForm. WaitForElse starts the program, blocks until it exits, and then sets ShowForm
' back to True.
Imports System.IO
Imports System.Threading

Module ModPlugin
    Public Sub ShellPlugin(ByVal PluginFile As String, ByVal PluginName As String)
        Try
            If File.Exists(PluginFile) Then
                ' Has to be set before the thread starts, since WaitForElse reads it on that
                ' thread.
                WaitFileName = PluginFile
                Dim ShellThread As New Thread(AddressOf WaitForElse)
                ShellThread.Start()
                MainForm.Visible = False
                ShowForm = False
                MainForm.TimerFormSeeker.Enabled = True
                ShowBallon("已启动" & PluginName & ",主程序将转入后台运行", "LrcTool Launched", 3000, ToolTipIcon.Info)
            Else
                MsgBox("找不到" & PluginName, MsgBoxStyle.OkOnly, "File Not Exsit")
                OLog("Lost File:" & PluginName)
            End If

        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub

    Public Sub WaitForElse()
        ' With no file name set, it returns without setting ShowForm back to True.
        If WaitFileName = "" Then Exit Sub
        ElseProcess = New Process
        ElseProcess.StartInfo.FileName = WaitFileName
        ' A plug-in that cannot be started brings the main form back at once, as its end does.
        Try
            ElseProcess.Start()
            ElseProcess.WaitForExit()
        Catch ex As Exception
        End Try
        ShowForm = True
    End Sub
End Module
