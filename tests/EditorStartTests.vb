Imports uLrcEditor

<Collection("Editor")>
Public Class EditorStartTests
    Inherits EditorTestBase

    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    <Fact>
    Public Sub StartLogsItsStepsShowsThePluginsAndReopensTheLastFile()
        ' The fixture records the rows shown at start-up, which come from the reopened last file.
        Assert.Equal({"00:01.00|one", "00:02.00|two"}, Started.StartLines)
        ' Backslashes are turned into slashes so GetDirectoryName can split the log path on this
        ' platform.
        Assert.Equal(Path.Combine(Started.Folder, "Log"), Path.GetDirectoryName(Started.StartLogFile.Replace("\", "/")))
        Assert.Contains("创建Log文件完毕", Started.StartLog)
        Run(Sub()
                Assert.Contains("外部配置文件读取完毕", Editor.NTextLog.Text)
                Assert.Contains(New SaVersion.NVersion().EditionName, Editor.Text)
                Assert.True(Editor.iPlugTimeTool.Properties.Visible)
                Assert.True(Editor.iPlugLrcConverter.Properties.Visible)
                Assert.True(Editor.iPluginID3Renamer.Properties.Visible)
                Assert.True(Editor.iPluginWebLoader.Properties.Visible)
                ' The lyric-manager command is the one plug-in entry that stays disabled.
                Assert.False(Editor.iPlugLyricManager.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndRegistration()
        Dim shown As String() = Nothing
        Run(Sub()
                OnDialog(Sub(box)
                             Dim about As FormAbout = CType(box, FormAbout)
                             shown = {about.LabelVersion.Text, about.LabelRegTo.Text, about.LabelLicense.Text}
                             about.NButtonOK.PerformClick()
                         End Sub)
                Click(Editor.MenuAbout)
            End Sub)
        ' The values are captured inside the dialog handler and checked once Run has returned.
        Assert.Equal({"1.0.0", "未注册用户", "共享软件,未注册"}, shown)
    End Sub

    <Fact>
    Public Sub OptionsSavesAChangedSettingThatTheEditorUsesAndKeeps()
        Run(Sub()
                OnDialog(Sub(box)
                             Dim options As FormSetting = CType(box, FormSetting)
                             ' The options grid edits the live settings object itself, not a copy.
                             Assert.Same(uLrcEditor.My.Settings, options.PropertySettings.SelectedObject)
                             uLrcEditor.My.Settings.ComboString = "~"
                             options.NButtonOK.PerformClick()
                         End Sub)
                Click(Editor.MenuSetting)
                ' A fresh settings instance reads only what was saved, so "~" here shows that OK
                ' saved it.
                Assert.Equal("~", New uLrcEditor.My.MySettings().ComboString)
                Open("[00:01.00]one", "[00:02.00]two")
                Editor.ListTimeLine.SelectedIndex = 0
                Click(Editor.MenuSetting)
                ' Ctrl+D joins the rows with the newly saved string.
                PressKey(Editor.ListTimeLine, Keys.Control Or Keys.D)
                Assert.Equal({"00:01.00|one~two"}, Rows)
                ' The joining string is put back and saved so later tests that read it get the
                ' same value as before.
                uLrcEditor.My.Settings.ComboString = vbCrLf & ","
                uLrcEditor.My.Settings.Save()
            End Sub)
    End Sub

    <Fact>
    Public Sub ASkinItemLoadsAndSavesTheSkin()
        Run(Sub()
                Click(Editor.MenuSkinMacOS)
                Assert.Equal("MacOS", Nevron.UI.WinForm.Controls.NSkinManager.Instance.Skin.Name)
                ' The skin name is read back from saved settings, showing that the skin item also
                ' saves it.
                Assert.Equal("MacOS", New uLrcEditor.My.MySettings().SkinName)
                Assert.Equal("等待添加...", New uLrcEditor.My.MySettings().ForAdding)
            End Sub)
    End Sub

    <Fact>
    Public Sub APluginHidesTheEditorUntilItCloses()
        Run(Sub()
                For Each launch As Nevron.UI.WinForm.Controls.NCommand In {Editor.iPlugTimeTool, Editor.iPluginID3Renamer}
                    ElseProcess = Nothing
                    Click(launch)
                    Assert.False(Editor.Visible)
                    WaitFor(Function() ElseProcess IsNot Nothing)
                    ' After 1.5 s the plug-in is still running, so the editor really waits for it
                    ' to end and does not just come back.
                    Pause(1500)
                    Assert.False(ElseProcess.HasExited)
                    ElseProcess.Kill()
                    ' Killing the plug-in must bring the editor back into view.
                    WaitFor(Function() Editor.Visible)
                Next
            End Sub)
        ' A plug-in that cannot be started brings the editor back.
        Dim plugin As String = Path.Combine(Started.Folder, "Plugin", "WebLrcLoader.exe")
        File.Move(plugin, plugin & ".away")
        ' A text file in place of the program makes the start fail; the finally block restores the
        ' real file.
        File.WriteAllText(plugin, "not a program")
        Try
            Run(Sub()
                    Click(Editor.iPluginWebLoader)
                    WaitFor(Function() Editor.Visible)
                End Sub)
        Finally
            File.Delete(plugin)
            File.Move(plugin & ".away", plugin)
        End Try
    End Sub
End Class
