' Handles the main form's menu and toolbar commands for a lyric editor that keeps two parallel
' lists: times in ListTimeLine and lyric text in ListLyric, also shown as "[time]text" lines in
' the SourcePanel rich text box. Editing handlers change both lists at the same index and then
' usually call Combination. The flags IsChanged, ListItemChanging, UserChange and SysChange,
' shared with the rest of the form, mark why a change happened. Playback buttons drive the
' embedded Windows Media Player control or a clock mode counted by TimerPlayNoMusic, and
' TimerPlayer reads either source to show the time and follow the current lyric line.
Partial Public Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' Each of the four encoding handlers sets ReadyEncode and checks only its own menu item, so
    ''' the items act as one radio group. The message warns that only lyrics imported afterwards use
    ''' the new encoding.
    ''' </summary>
    Private Sub MenuRDefault_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuRDefault.Click
        Try
            MsgBox("更改编码只对之后导入到歌词有效！", MsgBoxStyle.OkOnly, "Encoding")
            ReadyEncode = System.Text.Encoding.Default
            MenuRASCII.Checked = False
            MenuRDefault.Checked = True
            MenuRUnicode.Checked = False
            MenuRUTF8.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuRASCII_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuRASCII.Click
        Try
            MsgBox("更改编码只对之后导入到歌词有效！", MsgBoxStyle.OkOnly, "Encoding")
            ' ASCII decoding turns every byte above 127 into "?", so lyrics in other scripts lose
            ' their characters when read with it.
            ReadyEncode = System.Text.Encoding.ASCII
            MenuRASCII.Checked = True
            MenuRDefault.Checked = False
            MenuRUnicode.Checked = False
            MenuRUTF8.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuRUnicode_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuRUnicode.Click
        Try
            MsgBox("更改编码只对之后导入到歌词有效！", MsgBoxStyle.OkOnly, "Encoding")
            ' Encoding.Unicode is UTF-16 little-endian, which uses two bytes for most characters.
            ReadyEncode = System.Text.Encoding.Unicode
            MenuRASCII.Checked = False
            MenuRDefault.Checked = False
            MenuRUnicode.Checked = True
            MenuRUTF8.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuRUTF8_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuRUTF8.Click
        Try
            MsgBox("更改编码只对之后导入到歌词有效！", MsgBoxStyle.OkOnly, "Encoding")
            ReadyEncode = System.Text.Encoding.UTF8
            MenuRASCII.Checked = False
            MenuRDefault.Checked = False
            MenuRUnicode.Checked = False
            MenuRUTF8.Checked = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuSearch_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuSearch.Click
        ' Show is modeless, so the main form stays usable while the search window is open.
        FormSearch.Show()
    End Sub

    Private Sub MenuFindError_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuFindError.Click
        ' The whole text of the source panel is checked, rather than the contents of the two
        ' lists.
        CheckValue(SourcePanel.Text)
    End Sub

    Private Sub iPlugUpdata_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPlugUpdata.Click
        FormUpdata.Show()
    End Sub

    Private Sub iPluginID3Renamer_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPluginID3Renamer.Click
        LaunchPlugin("ID3Renamer.exe")
    End Sub

    Private Sub iPluginWebLoader_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPluginWebLoader.Click
        LaunchPlugin("WebLrcLoader.exe")
    End Sub

    Private Sub iPlugLrcConverter_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPlugLrcConverter.Click
        LaunchPlugin("LrcConverter.exe")
    End Sub

    Private Sub iPlugTimeTool_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPlugTimeTool.Click
        LaunchPlugin("LrcTool.exe")
    End Sub

    Private Sub iPlugLyricManager_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles iPlugLyricManager.Click
    End Sub


    Private Sub MenuExit_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuExit.Click
        AppExit()
    End Sub

    Private Sub MenuHelpItem_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuHelpItem.Click
        Try
            Dim proc As New Process
            ' Starting a document path depends on shell execution, which opens help.doc in the
            ' program registered for .doc files.
            proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\help.doc"
            proc.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarNew_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarNew.Click
        LrcNew()
    End Sub

    Private Sub BarSave_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarSave.Click
        ' IsNew marks a lyric that has never been saved. Only in that case does Save ask for a
        ' path; otherwise it writes to LyricFile.
        If IsNew = True Then
            SaveLrc.InitialDirectory = My.Application.Info.DirectoryPath & "\TimingLyric"
            If SaveLrc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' LrcSave returns the text that the message box shows.
                MsgBox(LrcSave(SaveLrc.FileName), MsgBoxStyle.OkOnly, "Save")
            Else
                ' A cancelled dialog leaves the lyric new, so the next Save asks again.
                Exit Sub
            End If
            ' IsNew is cleared only after a confirmed save, and the lyric is then reloaded and
            ' recombined from the saved state.
            IsNew = False
            RefreshLyric()
            Combination()
        Else
            MsgBox(LrcSave(LyricFile), MsgBoxStyle.OkOnly, "Save")
        End If

    End Sub

    ''' <summary>
    ''' Unlike Save, Save As never changes IsNew and does not reload the lyric afterwards.
    ''' </summary>
    Private Sub BarSaveAs_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarSaveAs.Click
        SaveLrc.InitialDirectory = My.Application.Info.DirectoryPath & "\TimingLyric"
        If SaveLrc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MsgBox(LrcSave(SaveLrc.FileName), MsgBoxStyle.OkOnly, "Save as")
        End If
    End Sub

    Private Sub MenuCopyReady_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuCopyReady.Click
        Try
            ' Only the selected ready line is copied. With no selection, the clipboard is left as
            ' it was.
            If NListReady.SelectedIndex >= 0 Then
                My.Computer.Clipboard.SetText(NListReady.Items(NListReady.SelectedIndex).Text)
            End If
        Catch ex As Exception
            OLog("复制备选歌词时出现错误:" & ex.Message)
        End Try

    End Sub

    Private Sub MenuCopyTime_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuCopyTime.Click
        Try
            Dim TempString As String = ""
            If ListTimeLine.Items.Count >= 0 Then
                ' When CopyTimeFormat is True, each time is wrapped in brackets, giving lines like
                ' [01:05.30]. When it is False, the bare times are copied, one per line.
                If My.Settings.CopyTimeFormat = True Then
                    For i As Integer = 0 To ListTimeLine.Items.Count - 1
                        TempString = TempString & "[" & ListTimeLine.Items(i).Text & "]" & vbNewLine
                    Next i
                Else
                    For i As Integer = 0 To ListTimeLine.Items.Count - 1
                        TempString = TempString & ListTimeLine.Items(i).Text & vbNewLine
                    Next i
                End If

            End If

            ' An empty time list leaves TempString empty. Clipboard.SetText throws on an empty
            ' string, and the catch logs that error.
            My.Computer.Clipboard.SetText(TempString)
        Catch ex As Exception
            OLog("复制时间表时出现错误:" & ex.Message)
        End Try

    End Sub

    Private Sub MenuCopyLrc_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles MenuCopyLrc.Click
        Try
            Dim TempString As String = ""
            If ListLyric.Items.Count >= 0 Then

                ' The loop bound comes from the time list. It relies on both lists having the same
                ' length, which the add and move handlers here keep.
                For i As Integer = 0 To ListTimeLine.Items.Count - 1
                    TempString = TempString & ListLyric.Items(i).Text & vbNewLine
                Next i

            End If
            My.Computer.Clipboard.SetText(TempString)
        Catch ex As Exception
            OLog("复制歌词时出现错误:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Undo is wired to both the toolbar button and the menu item. Combination runs after each
    ''' step, as it does after the list edits below.
    ''' </summary>
    Private Sub BarUndo_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarUndo.Click, MenuUndo.Click
        Try
            Undo()
            Combination()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarRedo_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarRedo.Click
        Try
            Redo()
            Combination()
        Catch

        End Try
    End Sub

    Private Sub BarRefresh_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarRefresh.Click
        RefreshLyric()
    End Sub

    Private Sub BarPlay_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarPlay.Click
        MediaPlay()
    End Sub

    Private Sub BarPause_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarPause.Click
        MediaPause()
    End Sub

    Private Sub BarStop_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarStop.Click
        ' Stop also halts the clock timer and resets its counter, the progress bar, the slider and
        ' the time text. The next run in either mode therefore starts from 00:00.00.
        MediaPlayer.Ctlcontrols.stop()
        TimerPlayNoMusic.Enabled = False
        NoMusicPlayCount = 0
        ProgressMedia.Properties.Value = 0
        TrackProgress.Value = 0
        BarTimeShow.Properties.Text = "00:00.00"
    End Sub

    Private Sub BarPlayNoMusic_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarPlayNoMusic.Click
        ' Toggles clock mode. While IsClockPlay is True, TimerPlayer takes the time from
        ' NoMusicPlayCount instead of the player, and the button image switches between the two
        ' resources to show the mode.
        If IsClockPlay = False Then
            IsClockPlay = True
            BarPlayNoMusic.Properties.ImageInfo.Image = My.Resources.PlayMusic
        Else
            IsClockPlay = False
            BarPlayNoMusic.Properties.ImageInfo.Image = My.Resources.clock
        End If


    End Sub

    Private Sub BarReA_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarReA.Click
        Try
            ' Point A is recorded only while media is playing. Pressing A at any other time clears
            ' it to -1 and stops the repeat timer.
            If MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                ResPosition = MediaPlayer.Ctlcontrols.currentPosition
            Else
                ResPosition = -1
                TimerRepeat.Enabled = False
            End If
        Catch ex As Exception
            OLog("A-B重复开始点设置时发生错误:" & ex.Message)
        End Try

    End Sub

    Private Sub BarReB_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarReB.Click
        Try
            ' B needs active playback and an A that has been set. ResPosition > 0 tests for a set
            ' A, since -1 marks it as unset.
            If MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying And ResPosition > 0 Then
                ' When B falls before A, the two are swapped so that ResPosition is always the
                ' start and RePosition the end. For example, A at 42.0 s and B at 30.5 s become a
                ' loop from 30.5 to 42.0.
                If MediaPlayer.Ctlcontrols.currentPosition < ResPosition Then
                    RePosition = ResPosition
                    ResPosition = MediaPlayer.Ctlcontrols.currentPosition
                Else
                    RePosition = MediaPlayer.Ctlcontrols.currentPosition
                End If
                ' ReTimes takes the repeat count from settings before TimerRepeat is started with
                ' these ends.
                ReTimes = My.Settings.RepeatTimes
                TimerRepeat.Enabled = True
            Else
                ResPosition = -1
                TimerRepeat.Enabled = False
            End If

        Catch ex As Exception
            OLog("A-B重复时发生错误:" & ex.Message)
        End Try

    End Sub

    Private Sub BarTimeShow_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarTimeShow.Click
        ' Clicking the time display on the toolbar runs AutoCreateTime.
        AutoCreateTime()
    End Sub

    Private Sub BarUp_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarUp.Click

        ' IsChanged is set before the bounds check, so a click with no room to move still marks
        ' the lyric as changed.
        IsChanged = True
        ' Index 0 cannot move up, and -1 means nothing is selected. Both cases leave here.
        If ListTimeLine.SelectedIndex < 1 Then
            Exit Sub
        End If
        Dim La As Integer = ListTimeLine.SelectedIndex

        ' ListItemChanging makes ListTimeLine_SelectedIndexChanged return at once. The swap and
        ' reselection therefore do not recolor the source panel or touch the lyric list's
        ' selection.
        ListItemChanging = True
        ' Both lists get the same SetIndex call, which keeps each time paired with its text at
        ' every index.
        ListTimeLine.Items.SetIndex(La, La - 1)
        ListLyric.Items.SetIndex(La, La - 1)
        ListTimeLine.SelectedIndex = La - 1
        ListItemChanging = False
        Combination()
    End Sub

    Private Sub BarDown_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarDown.Click
        IsChanged = True
        ' The last item cannot move down, and -1 means nothing is selected.
        If ListTimeLine.SelectedIndex < 0 Or ListTimeLine.SelectedIndex >= ListTimeLine.Items.Count - 1 Then
            Exit Sub
        End If
        Dim La As Integer = ListTimeLine.SelectedIndex
        ListItemChanging = True
        ListTimeLine.Items.SetIndex(La, La + 1)
        ListLyric.Items.SetIndex(La, La + 1)
        ListTimeLine.SelectedIndex = La + 1
        ListItemChanging = False
        Combination()
    End Sub

    Private Sub BarOpen_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarOpen.Click
        LrcOpen()
    End Sub

    Private Sub BarEdit_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarEdit.Click
        Dim strFilePath As String
        ' The lyric path is quoted so that a path containing spaces reaches the editor as one
        ' argument.
        Dim EditorCommand As String = My.Application.Info.DirectoryPath & "\Plugin\Editor.exe """ & LyricFile & """"
        Try
            ' Plugin\Editor.exe lies in the program's Plugin folder, as the other plug-ins do. When
            ' it is missing, notepad.exe from the folder above the system directory is copied
            ' there first. For example, C:\Windows\System32 gives C:\Windows\notepad.exe.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Plugin\Editor.exe") = False Then
                Dim strSysDir As String = Environment.SystemDirectory
                strFilePath = strSysDir.Substring(0, strSysDir.LastIndexOf("\")) & "\notepad.exe"
                System.IO.File.Copy(strFilePath, My.Application.Info.DirectoryPath & "\Plugin\Editor.exe")
                Me.Hide()
                Application.DoEvents()
                ' DoEvents lets the hide take effect before Wait = True blocks until the editor
                ' closes. The form stays hidden until then, and afterwards the lyric file is read again.
                Shell(EditorCommand, AppWinStyle.NormalFocus, True)
                RefreshLyric()
                Me.Visible = True
            Else
                Me.Hide()
                Application.DoEvents()
                Shell(EditorCommand, AppWinStyle.NormalFocus, True)
                RefreshLyric()
                Me.Visible = True
            End If
        Catch ex As Exception
            ' The editor could not be copied or run: the form comes back and says why.
            Me.Visible = True
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Editor")
        End Try
    End Sub

    Private Sub BarDelete_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarDelete.Click
        DeleteItem()
    End Sub

    Private Sub BarLocate_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarLocate.Click
        ItemLocating()
    End Sub

    Private Sub BarSorting_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarSorting.Click
        ' Marks the lyric changed, reorders it with ReSorted, then rebuilds it with Combination.
        IsChanged = True
        ReSorted()
        Combination()
    End Sub

    Private Sub BarPlug_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarPlug.Click
        InsertItem()
    End Sub

    Private Sub BarAdd_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarAdd.Click
        IsChanged = True
        ' CheckTime returns the text "OK" for a time it accepts. Any other result leaves the lists
        ' and panel alone, though Combination still runs.
        If CheckTime(TextTimeLine.Text) = "OK" Then
            ListTimeLine.Items.Add(TextTimeLine.Text)
            ListLyric.Items.Add(TextLyric.Text)
            ListTimeLine.SelectedIndex = ListTimeLine.Items.Count - 1
            ' The new line is appended to the panel in the same "[time]text" form that
            ' ListTimeLine_SelectedIndexChanged searches for.
            SourcePanel.Text = SourcePanel.Text & Environment.NewLine & "[" & TextTimeLine.Text & "]" & TextLyric.Text
        End If
        Combination()
    End Sub

    Private Sub BarTrans_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarTrans.Click
        IsChanged = True
        Dim linen As Integer
        linen = ListLyric.SelectedIndex
        Dim lineb As Integer
        lineb = NListReady.SelectedIndex
        If linen < 0 Or lineb < 0 Then
            Exit Sub
        End If

        ' OldOne and NewOne are whole source lines. String.Replace changes every exact occurrence,
        ' so two lines with the same time and text both change.
        Dim OldOne As String = "[" & ListTimeLine.Items(linen).Text & "]" & ListLyric.Items(linen).Text
        Dim NewOne As String = "[" & ListTimeLine.Items(linen).Text & "]" & NListReady.Items(lineb).Text
        ' The chosen ready line stays in its own list and can be used again.
        ListLyric.Items(linen).Text = NListReady.Items(lineb).Text
        SourcePanel.Text = SourcePanel.Text.Replace(OldOne, NewOne)

    End Sub

    Private Sub BarChangeFromReady_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarChangeFromReady.Click
        IsChanged = True
        Dim linen As Integer
        linen = ListLyric.SelectedIndex
        Dim lineb As Integer
        lineb = NListReady.SelectedIndex
        If linen < 0 Or lineb < 0 Then
            Exit Sub
        End If

        Dim OldOne As String = "[" & ListTimeLine.Items(linen).Text & "]" & ListLyric.Items(linen).Text
        Dim NewOne As String = "[" & ListTimeLine.Items(linen).Text & "]" & NListReady.Items(lineb).Text
        ' Temp keeps the old lyric so the two texts trade places. The ready list then holds the
        ' line that was replaced.
        Dim Temp As String = ListLyric.Items(linen).Text
        ListLyric.Items(linen).Text = NListReady.Items(lineb).Text
        NListReady.Items(lineb).Text = Temp
        SourcePanel.Text = SourcePanel.Text.Replace(OldOne, NewOne)

    End Sub

    Private Sub BarAddFromReady_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarAddFromReady.Click
        IsChanged = True
        Try
            ' Without a ready line chosen no time is added, so the lists stay paired.
            If NListReady.SelectedIndex < 0 Then Exit Sub
            ' During playback or pause, the new time is the player position formatted by
            ' ReLrcTime. Otherwise the line gets 00:00.00.
            If MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
                ListTimeLine.Items.Add(ReLrcTime(MediaPlayer.Ctlcontrols.currentPosition))
                ListLyric.Items.Add(NListReady.Items(NListReady.SelectedIndex).Text)
            Else
                ListTimeLine.Items.Add("00:00.00")
                ListLyric.Items.Add(NListReady.Items(NListReady.SelectedIndex).Text)
            End If

            ' Unlike BarAdd, this handler does not extend the source panel directly; Combination
            ' runs instead.
            Combination()
        Catch ex As Exception
            OLog(ex.Message)
        End Try


    End Sub

    Private Sub BarCleanReady_Click(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) Handles BarCleanReady.Click
        NListReady.Items.Clear()
    End Sub

    Private Sub TrackBarVolume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarVolume.Scroll
        ' While Silence is True, moving the slider only updates OriVolume and leaves the player's
        ' volume alone.
        If Silence = False Then
            MediaPlayer.settings.volume = TrackBarVolume.Value

        Else
            OriVolume = TrackBarVolume.Value
        End If
    End Sub

    Private Sub NButtonMediaBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NButtonMediaBrowse.Click
        If OpenMedia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Choosing a file only records its path in CurrentMedia and the text box; nothing is
            ' loaded into the player here.
            CurrentMedia = OpenMedia.FileName

            TextMedia.Text = CurrentMedia
        End If
    End Sub


    Private Sub TimerPlayer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPlayer.Tick

        Dim CT As Double
        Dim Percent As Integer

        Try
            ' SysChange stays True for the whole tick, and Finally clears it even after an error.
            ' This marks selection changes made during the tick as coming from the timer.
            SysChange = True
            ' The clock timer also counts as active, so clock mode updates the display with no
            ' media loaded.
            If MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Or TimerPlayNoMusic.Enabled = True Then

                If IsClockPlay = False Then
                    CT = MediaPlayer.Ctlcontrols.currentPosition
                    ' Percent is position divided by duration, times 100. Assigning the Double to
                    ' an Integer rounds it, so 95.3 s of a 240 s track gives 39.7 and shows 40.
                    Percent = CT / MediaPlayer.currentMedia.duration * 100
                    ProgressMedia.Properties.Value = Percent
                    ProgressMedia.Properties.Text = ReLrcTime(MediaPlayer.currentMedia.duration) + "       " + ReLrcTime(CT) + " ( " + ProgressMedia.Properties.Value.ToString + "%)"
                    TrackProgress.Value = Percent
                Else
                    ' In clock mode, CT is NoMusicPlayCount, which TimerPlayNoMusic raises on
                    ' every tick.
                    CT = NoMusicPlayCount
                End If
                BarTimeShow.Properties.Text = ReLrcTime(CT)
                If MenuAutoSelect.Checked = True Then
' AutoSelecter keeps its value between ticks, so the search usually resumes from the last line
' reached instead of from 0.
ReSelect:
                    If ErrorWarning = False Then
                        ' Times are compared as text. This orders them correctly only when both
                        ' are zero-padded the same way, as with 01:05.30 and 01:12.00. The loop
                        ' stops at the first line whose time is not earlier than CT.
                        While ReLrcTime(CT) > ListTimeLine.Items(AutoSelecter).Text
                            AutoSelecter += 1
                        End While
                        If AutoSelecter >= 2 Then
                            If ReLrcTime(CT) < ListTimeLine.Items(AutoSelecter - 2).Text Then
                                AutoSelecter = 0
                                GoTo ReSelect
                            End If
                        End If

                        ' AutoSelecter points at the first line not yet reached, so the current
                        ' line is the one before it. Past the end of the list, the last line is
                        ' chosen.
                        If AutoSelecter >= ListTimeLine.Items.Count Then
                            ListTimeLine.SelectedIndex = ListTimeLine.Items.Count - 1
                        Else
                            ListTimeLine.SelectedIndex = AutoSelecter - 1
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error selects the last line and sets ErrorWarning, which skips the search on
            ' later ticks while it stays True.
            ListTimeLine.SelectedIndex = ListTimeLine.Items.Count - 1
            ErrorWarning = True
        Finally
            SysChange = False
        End Try

    End Sub

    Private Sub TimerPlayNoMusic_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPlayNoMusic.Tick
        ' Adds 0.01 per tick, so the count is in seconds only when the timer interval is 10 ms.
        NoMusicPlayCount += 0.01

    End Sub


    Private Sub ListTimeLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTimeLine.SelectedIndexChanged
        Try
            ' Returns at once while lines are being moved, so a half-finished swap is not
            ' mirrored.
            If ListItemChanging = True Then
                Exit Sub
            End If
            ' UserChange is True while this handler itself changes the lyric list and the time
            ' text box.
            UserChange = True
            ListLyric.SelectedIndex = ListTimeLine.SelectedIndex
            ' The lyric list's handler lowers it when it ends, so it is raised again.
            UserChange = True
            TextTimeLine.Text = ListTimeLine.Items(ListTimeLine.SelectedIndex).Text

            Dim LineLength As Integer
            Dim StartLine As Integer
            ' The previously highlighted line first gets the default color and font back. Its span
            ' starts one character before its time, at the opening bracket, and runs to the next
            ' line's time. For the last line, it runs to one character short of the end of the
            ' text.
            If OldStartItem >= 0 And OldStartItem < ListTimeLine.Items.Count - 1 Then
                StartLine = SourcePanel.Text.IndexOf(ListTimeLine.Items(OldStartItem).Text) - 1
                LineLength = SourcePanel.Text.IndexOf(ListTimeLine.Items(OldStartItem + 1).Text) - StartLine

                SourcePanel.Select(StartLine, LineLength)

            ElseIf OldStartItem = ListTimeLine.Items.Count - 1 Then
                StartLine = SourcePanel.Text.IndexOf(ListTimeLine.Items(OldStartItem).Text) - 1
                LineLength = SourcePanel.Text.Length - 1 - StartLine
                SourcePanel.Select(StartLine, LineLength)
            End If
            SourcePanel.SelectionColor = My.Settings.DefaultSourceColor
            SourcePanel.SelectionFont = My.Settings.DefaultSourceFont
            ' Mono's RichTextBox misplaces a selection made over one that ends at a line break, so
            ' the old one is cleared first.
            SourcePanel.Select(0, 0)

            Dim TimeLine As String = TextTimeLine.Text

            ' IndexOf finds the first occurrence, so when two lines share a time, the earlier one
            ' in the panel is highlighted.
            StartLine = SourcePanel.Text.IndexOf(TimeLine) - 1
            If ListTimeLine.SelectedIndex < ListTimeLine.Items.Count - 1 Then
                LineLength = SourcePanel.Text.IndexOf(ListTimeLine.Items(ListTimeLine.SelectedIndex + 1).Text) - StartLine - 1
            Else
                ' For the last line, the span ends one character before the end of the text.
                LineLength = SourcePanel.Text.Length - StartLine - 1
            End If


            SourcePanel.Select(StartLine, LineLength)

            SourcePanel.SelectionColor = My.Settings.SourceColor
            SourcePanel.SelectionFont = My.Settings.SourceFont

            ' Collapsing the selection to the line start keeps the new colors without leaving a
            ' selected block, and puts the caret where ScrollToCaret brings it into view.
            SourcePanel.Select(StartLine, 0)

            SourcePanel.ScrollToCaret()
            ' OldStartItem remembers this line so that the next call can restore its default look.
            OldStartItem = ListTimeLine.SelectedIndex
            UserChange = False

        Catch ex As Exception
            OLog(ex.Message)
        End Try


    End Sub

End Class
