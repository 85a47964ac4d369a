' Event handlers for the main form's panels. The time list and lyric list are parallel: row i of
' ListTimeLine holds the stamp for row i of ListLyric, so every edit, merge or split changes both
' at the same index. SourcePanel holds the raw LRC text: the edit button and the ti/al/ar/by boxes
' rewrite their pieces of it in place. The UserChange and SysChange flags keep programmatic
' reloads of the edit boxes from being written back. cStart and cEnd persist between keystrokes
' and mark a range for CopyLrc. Timers handle auto-save, delayed form display and the registration
' watch.
Imports AxWMPLib
Imports Nevron.UI.WinForm.Docking
Imports Nevron.UI.WinForm.Controls

Partial Public Class MainForm
    Inherits NForm

    ''' <summary>
    ''' Keyboard shortcuts for the time list. Alt is not tested in the earlier branches, so
    ''' Ctrl+Alt+C, B, D and L act like their Ctrl forms, and only S, E and R reach the Ctrl+Alt
    ''' branches. Any exception from any shortcut is caught and logged.
    ''' </summary>
    Private Sub ListTimeLine_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListTimeLine.KeyDown
        Try
            If e.Control = True And e.KeyCode = Keys.C Then
                If ListTimeLine.SelectedIndex >= 0 Then
                    My.Computer.Clipboard.SetText(ListTimeLine.Items(ListTimeLine.SelectedIndex).Text)
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.B Then
                ' The time list's selected index is used to read the lyric list, which relies on
                ' both lists staying row-aligned.
                Dim tli As Integer = ListTimeLine.SelectedIndex
                If tli >= 0 Then
                    Dim currclrc As String = ListLyric.Items(tli).Text
                    ' Only a slash after the first character triggers a split. "/abc" gives 0 and
                    ' "abc" gives -1, so both open FormMsgBox instead.
                    If currclrc.IndexOf("/") > 0 Then
                        BreakInsert(currclrc, tli)
                    Else
                        FormMsgBox.ShowDialog()
                    End If
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.D Then  '合并
                Dim tli As Integer = ListTimeLine.SelectedIndex
                ' A merge needs a following row. With 5 rows and tli = 4, tli + 1 = 5 is not below
                ' 5, so nothing happens.
                If tli >= 0 And tli + 1 < ListTimeLine.Items.Count Then
                    ' The two lines are joined with the configurable ComboString between them,
                    ' e.g. "Hello" & ComboString & "World".
                    Dim combined As String = ListLyric.Items(ListLyric.SelectedIndex).Text & My.Settings.ComboString & ListLyric.Items(ListLyric.SelectedIndex + 1).Text
                    ' The second timestamp is dropped, so the merged line keeps the first row's
                    ' time. The time row is removed before the lyric row, so both lists shrink by
                    ' one at the same index.
                    ListTimeLine.Items.RemoveAt(tli + 1)
                    ListLyric.Items(tli).Text = combined
                    ListLyric.Items.RemoveAt(tli + 1)
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.L Then
                ItemLocating()
            ElseIf e.KeyCode = Keys.Delete Then
                DeleteItem()
            ElseIf e.KeyCode = Keys.Insert Then
                InsertItem()
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.S Then
                If ListLyric.SelectedIndex >= 0 Then
                    ' cStart and cEnd are form fields. They keep their values until set again, so
                    ' start and end can be marked in separate keystrokes and on either list.
                    cStart = ListLyric.SelectedIndex
                End If
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.E Then
                If ListLyric.SelectedIndex >= 0 Then
                    cEnd = ListLyric.SelectedIndex
                End If
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.R Then
                ' Both ends must already be marked and a target row selected. The -1 sentinel left
                ' for an unmarked end blocks the copy.
                If cStart >= 0 And cEnd >= 0 And ListLyric.SelectedIndex >= 0 Then
                    ' The ends are put in ascending order and the swap is stored back in the
                    ' fields. Marking 7 then 3 copies rows 3..7, and cStart stays 3 afterwards.
                    If cEnd < cStart Then
                        Dim tmp As Integer = cStart
                        cStart = cEnd
                        cEnd = tmp
                    End If
                    ' CopyLrc receives the inclusive source range and the selected row as the
                    ' destination.
                    CopyLrc(cStart, cEnd, ListLyric.SelectedIndex, True)
                End If
            End If
        Catch ex As Exception
            OLog("在时间面板使用Ctrl+C时发生错误:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same shortcut table as ListTimeLine_KeyDown, so a key does the same thing whichever list has
    ''' focus. Ctrl+B and Ctrl+D still take their row from the time list's selection.
    ''' </summary>
    Private Sub ListLyric_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListLyric.KeyDown
        Try
            If e.Control = True And e.KeyCode = Keys.C Then
                If ListLyric.SelectedIndex >= 0 Then
                    My.Computer.Clipboard.SetText(ListLyric.Items(ListLyric.SelectedIndex).Text)
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.B Then
                Dim tli As Integer = ListTimeLine.SelectedIndex
                If tli >= 0 Then
                    Dim currclrc As String = ListLyric.Items(tli).Text
                    If currclrc.IndexOf("/") > 0 Then
                        BreakInsert(currclrc, tli)
                    Else
                        FormMsgBox.ShowDialog()
                    End If
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.D Then  '合并
                Dim tli As Integer = ListTimeLine.SelectedIndex
                If tli >= 0 And tli + 1 < ListTimeLine.Items.Count Then
                    Dim combined As String = ListLyric.Items(ListLyric.SelectedIndex).Text & My.Settings.ComboString & ListLyric.Items(ListLyric.SelectedIndex + 1).Text
                    ListTimeLine.Items.RemoveAt(tli + 1)
                    ListLyric.Items(tli).Text = combined
                    ListLyric.Items.RemoveAt(tli + 1)
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.L Then
                ItemLocating()
            ElseIf e.KeyCode = Keys.Delete Then
                DeleteItem()
            ElseIf e.KeyCode = Keys.Insert Then
                InsertItem()
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.S Then
                If ListLyric.SelectedIndex >= 0 Then
                    cStart = ListLyric.SelectedIndex
                End If
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.E Then
                If ListLyric.SelectedIndex >= 0 Then
                    cEnd = ListLyric.SelectedIndex
                End If
            ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.R Then
                If cStart >= 0 And cEnd >= 0 And ListLyric.SelectedIndex >= 0 Then
                    If cEnd < cStart Then
                        Dim tmp As Integer = cStart
                        cStart = cEnd
                        cEnd = tmp
                    End If
                    CopyLrc(cStart, cEnd, ListLyric.SelectedIndex, True)
                End If
            End If
        Catch ex As Exception
            OLog("在歌词面板使用Ctrl+C时发生错误:" & ex.Message)
        End Try
    End Sub

    '内联事件：列表项变化时
    Private Sub ListLyric_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListLyric.SelectedIndexChanged
        Try
            ' ListItemChanging lets other code change the selection without reloading the edit
            ' box.
            If ListItemChanging = True Then Exit Sub
            ' UserChange is raised around the TextLyric assignment. This stops
            ' TextLyric_TextChanged from treating the reload as an edit and writing it back.
            UserChange = True
            ListTimeLine.SelectedIndex = ListLyric.SelectedIndex

            ' The time list's handler lowers it when it ends, so it is raised again.
            UserChange = True
            TextLyric.Text = ListLyric.Items(ListLyric.SelectedIndex).Text
            UserChange = False
        Catch ex As Exception
            ' On any failure, including Items(-1) when the selection is cleared, the flag is
            ' lowered so later typing is not ignored.
            UserChange = False
            OLog(ex.Message)
        End Try
    End Sub

    '内联事件：编辑按钮点击
    Private Sub NButtonEdited_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonEdited.Click
        ' The document is marked changed and SaveDo runs before validation, so both happen even
        ' when the time text is rejected.
        IsChanged = True
        SaveDo() '保存
        Try
            If CheckTime(TextTimeLine.Text) = "OK" And ListTimeLine.SelectedIndex >= 0 Then
                Dim I As Integer = ListTimeLine.SelectedIndex
                Dim OLyric As String '编辑前的行
                ' The old line is rebuilt as "[time]lyric" before the lists are updated. Every
                ' occurrence of that exact text in SourcePanel is replaced, so identical duplicate
                ' lines all change together.
                OLyric = "[" & ListTimeLine.Items(I).Text & "]" & ListLyric.Items(I).Text
                Dim ELyric As String '编辑后的行
                ELyric = "[" & TextTimeLine.Text & "]" & TextLyric.Text
                SourcePanel.Text = SourcePanel.Text.Replace(OLyric, ELyric)
                ' The lists are updated only after SourcePanel, because OLyric had to be read from
                ' their old values.
                ListTimeLine.Items(I).Text = TextTimeLine.Text
                ListLyric.Items(I).Text = TextLyric.Text
            End If
        Catch ex As Exception
            OLog("编辑时发生错误:" & ex.Message)
        End Try
    End Sub

    '内联事件：Ti框内容变化
    Private Sub TextTi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTi.TextChanged
        Try
            Dim Lentg As Integer
            ' Each tag box replaces the "[ti:" tag's old value in SourcePanel with the box's text.
            Dim Istart As Integer = SourcePanel.Text.IndexOf("[ti:")
            Dim dsourcelrc() As Char = SourcePanel.Text.ToCharArray
            Dim i As Integer
            ' The search for "]" starts at the colon (Istart + 3). For "[ti:Old]", "]" is at 7, so
            ' Lentg = 7 and RModify = "[ti:Old". That becomes "[ti:New", and the existing "]"
            ' closes it.
            For i = Istart + 3 To dsourcelrc.Length - 1
                If dsourcelrc(i) = "]" Then
                    Lentg = i - Istart
                    Exit For
                End If
            Next i
            ' If the tag is absent, IndexOf gives -1 and Substring throws. If no "]" follows,
            ' Lentg stays 0 and Replace gets an empty old value and throws. In either case the
            ' empty Catch leaves SourcePanel unchanged.
            Dim RModify As String = SourcePanel.Text.Substring(SourcePanel.Text.IndexOf("[ti:"), Lentg)
            ' Replace changes every occurrence of RModify, not only the tag's first position.
            SourcePanel.Text = SourcePanel.Text.Replace(RModify, "[ti:" & TextTi.Text)
        Catch ex As Exception
        End Try
    End Sub

    '内联事件：AL框内容变化
    Private Sub TextAl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAl.TextChanged
        Try
            Dim Lentg As Integer
            ' Same procedure as TextTi_TextChanged, applied to the "[al:" tag.
            Dim Istart As Integer = SourcePanel.Text.IndexOf("[al:")
            Dim dsourcelrc() As Char = SourcePanel.Text.ToCharArray
            Dim i As Integer
            For i = Istart + 3 To dsourcelrc.Length - 1
                If dsourcelrc(i) = "]" Then
                    Lentg = i - Istart
                    Exit For
                End If
            Next i
            Dim RModify As String = SourcePanel.Text.Substring(SourcePanel.Text.IndexOf("[al:"), Lentg)
            SourcePanel.Text = SourcePanel.Text.Replace(RModify, "[al:" & TextAl.Text)
        Catch ex As Exception
        End Try
    End Sub

    '内联事件：AR框内容变化
    Private Sub TextAr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAr.TextChanged
        Try
            Dim Lentg As Integer
            ' Same procedure as TextTi_TextChanged, applied to the "[ar:" tag.
            Dim Istart As Integer = SourcePanel.Text.IndexOf("[ar:")
            Dim dsourcelrc() As Char = SourcePanel.Text.ToCharArray
            Dim i As Integer
            For i = Istart + 3 To dsourcelrc.Length - 1
                If dsourcelrc(i) = "]" Then
                    Lentg = i - Istart
                    Exit For
                End If
            Next i
            Dim RModify As String = SourcePanel.Text.Substring(SourcePanel.Text.IndexOf("[ar:"), Lentg)
            SourcePanel.Text = SourcePanel.Text.Replace(RModify, "[ar:" & TextAr.Text)
        Catch ex As Exception
        End Try
    End Sub

    '内联事件：By框内容变化
    Private Sub TextBy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBy.TextChanged
        Try
            Dim Lentg As Integer
            ' Same procedure as TextTi_TextChanged, applied to the "[by:" tag.
            Dim Istart As Integer = SourcePanel.Text.IndexOf("[by:")
            Dim dsourcelrc() As Char = SourcePanel.Text.ToCharArray
            Dim i As Integer
            For i = Istart + 3 To dsourcelrc.Length - 1
                If dsourcelrc(i) = "]" Then
                    Lentg = i - Istart
                    Exit For
                End If
            Next i
            Dim RModify As String = SourcePanel.Text.Substring(SourcePanel.Text.IndexOf("[by:"), Lentg)
            SourcePanel.Text = SourcePanel.Text.Replace(RModify, "[by:" & TextBy.Text)
        Catch ex As Exception
        End Try
    End Sub

    '内联事件：Media框内容变化
    Private Sub TextMedia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMedia.TextChanged
        ' CurrentMedia follows the box only while it names an existing file. Otherwise the old
        ' media path is kept, and the "!" prefix on the button shows the path is invalid.
        If IO.File.Exists(TextMedia.Text) Then
            CurrentMedia = TextMedia.Text
            NButtonMediaBrowse.Text = "MediaPath"
        Else
            NButtonMediaBrowse.Text = "!MediaPath"
        End If
    End Sub

    '内联事件：音乐进度条值变化
    Private Sub TrackProgress_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackProgress.Scroll
        ' Seeking is allowed only while media is playing or paused, when currentMedia and its
        ' duration are available.
        If MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
            ' Value is treated as a percentage of the track. Value 25 on a 200-second track seeks
            ' to 25 / 100 * 200 = 50 seconds.
            MediaPlayer.Ctlcontrols.currentPosition = TrackProgress.Value / 100 * MediaPlayer.currentMedia.duration
        End If
    End Sub

    '内联事件：静音按钮点击
    Private Sub NButtonSilence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonSilence.Click
        If Not Silence Then
            Silence = True
            NButtonSilence.Image = My.Resources.audio_off16
            ' The current volume is stored before zeroing, so unmuting restores the user's level
            ' rather than a fixed value.
            OriVolume = MediaPlayer.settings.volume
            MediaPlayer.settings.volume = 0
        Else
            Silence = False
            NButtonSilence.Image = My.Resources.audio_on16
            MediaPlayer.settings.volume = OriVolume
        End If
    End Sub

    '防止注册信息文件被删毁则取消时停止运行程序
    Private Sub TimerWatcher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWatcher.Tick
        ' While ErrorFlag is 0, every tick repeats the prompt. Neither branch changes the flag or
        ' the timer.
        If ErrorFlag = 0 Then
            If MsgBox("注册信息已损坏,程序即将关闭.如果您是注册用户,请与作者联系." & vbCrLf & "是否启动Register.exe以恢复程序", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Shell launches register.exe from the application's own folder, and this form
                ' keeps running.
                Shell(My.Application.Info.DirectoryPath & "\register.exe")
            Else
                ' Kill ends the process at once, with no save or closing handlers.
                Process.GetCurrentProcess.Kill()
            End If
        End If
    End Sub

    '模仿ACT的时间和歌词更改后一起变
    Private Sub TextTimeLine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTimeLine.TextChanged
        ' Edits are applied live only when the option is checked and the change did not come from
        ' the program (SysChange) or from a selection reload (UserChange).
        If CheckrChange.Checked And Not SysChange And Not UserChange Then '功能关闭时不处理
            ' The previous state is saved before the lists are touched.
            SaveDo()
            If CheckTime(TextTimeLine.Text) = "OK" And ListTimeLine.SelectedIndex >= 0 Then
                ListTimeLine.Items(ListTimeLine.SelectedIndex).Text = TextTimeLine.Text
                ' Both lists are written together, so a time change also commits the current lyric
                ' box.
                ListLyric.Items(ListLyric.SelectedIndex).Text = TextLyric.Text
            End If
            ' Combination runs even when the time text failed CheckTime.
            Combination()
        End If
    End Sub

    Private Sub TextLyric_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLyric.KeyDown
        ' Both edit boxes send their keys to the shared TextKeyDown.
        TextKeyDown(e)
    End Sub

    Private Sub TextTimeLine_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextTimeLine.KeyDown
        TextKeyDown(e)
    End Sub

    '模仿ACT的时间和歌词更改后一起变
    Private Sub TextLyric_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLyric.TextChanged
        ' UserChange is checked here as in TextTimeLine_TextChanged, so a reload of either box
        ' caused by selection is ignored.
        If CheckrChange.Checked And Not SysChange And Not UserChange Then '功能关闭时不处理
            ' Same steps as TextTimeLine_TextChanged: save, write both lists if the time is valid,
            ' then Combination.
            SaveDo()
            If CheckTime(TextTimeLine.Text) = "OK" And ListTimeLine.SelectedIndex >= 0 Then
                ListTimeLine.Items(ListTimeLine.SelectedIndex).Text = TextTimeLine.Text
                ListLyric.Items(ListLyric.SelectedIndex).Text = TextLyric.Text
            End If
            Combination()
        End If
    End Sub

    '退出程序
    Private Sub MenuNExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNExit.Click
        AppExit()
    End Sub

    Private Sub MenuNShowUpdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNShowUpdata.Click
        ' The update form is shown by setting Visible, so it stays non-modal.
        FormUpdata.Visible = True
    End Sub

    '双击复制到编辑框
    Private Sub NListReady_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NListReady.DoubleClick
        ' A double-click copies the ready-list line to the clipboard, and the user pastes it where
        ' needed.
        If NListReady.SelectedIndex >= 0 Then My.Computer.Clipboard.SetText(NListReady.Items(NListReady.SelectedIndex).Text)
    End Sub

    '窗体可以见了
    Private Sub TimerFormSeeker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerFormSeeker.Tick
        ' The timer polls ShowForm. Once it is set, the form and both docking panels become
        ' visible, and the timer switches itself off so this runs only once.
        If ShowForm Then
            Me.Visible = True
            NDockingLyric.Visible = True
            NDockingList.Visible = True
            TimerFormSeeker.Enabled = False
        End If
    End Sub

    '自动保存
    Private Sub TimerAutoSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAutoSave.Tick
        ' Ticks are counted, and a save happens after AutoSaveTime * 60 ticks. With AutoSaveTime =
        ' 5 that is 300 ticks.
        AutoSaveSec += 1
        If My.Settings.AutoSaveTime <= 0 Then
            ' A setting of zero or below turns the timer off, and nothing in this handler turns it
            ' back on.
            TimerAutoSave.Enabled = False
        ElseIf AutoSaveSec >= My.Settings.AutoSaveTime * 60 And IsNew = False Then '新文件不自动保存,自动保存时间已到
            ' The counter is reset only after a save, so the next save waits a full interval
            ' again.
            LrcSave(LyricFile) '保存歌词
            AutoSaveSec = 0
        End If
    End Sub

    Private Sub cMenuCopyTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuCopyTime.Click
        Try
            If ListTimeLine.SelectedIndex >= 0 Then
                My.Computer.Clipboard.SetText(ListTimeLine.Items(ListTimeLine.SelectedIndex).Text)
            End If
        Catch ex As Exception
            OLog("复制时间至剪贴板时出现错误:" & ex.Message)
        End Try
    End Sub

    Private Sub cMenuCopyLrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuCopyLrc.Click
        Try
            If ListLyric.SelectedIndex >= 0 Then
                My.Computer.Clipboard.SetText(ListLyric.Items(ListLyric.SelectedIndex).Text)
            End If
        Catch ex As Exception
            OLog("复制歌词至剪贴板时出现错误:" & ex.Message)
        End Try
    End Sub

    Private Sub cMenuCopyTAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuCopyTAL.Click
        Try
            If ListTimeLine.SelectedIndex >= 0 Then
                ' The clipboard gets the line in LRC form, e.g. "[01:23.45]Hello", built from the
                ' row selected in each list.
                My.Computer.Clipboard.SetText("[" & ListTimeLine.Items(ListTimeLine.SelectedIndex).Text & "]" & ListLyric.Items(ListLyric.SelectedIndex).Text)
            End If
        Catch ex As Exception
            OLog("复制时间及歌词至剪贴板时出现错误:" & ex.Message)
        End Try
    End Sub

    'NListReady键控
    Private Sub NListReady_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NListReady.KeyDown
        Try
            If e.Control = True And e.KeyCode = Keys.C Then
                If NListReady.SelectedIndex >= 0 Then
                    My.Computer.Clipboard.SetText(NListReady.Items(NListReady.SelectedIndex).Text)
                End If
            ElseIf e.Control = True And e.KeyCode = Keys.V Then
                ' Pasted text becomes one ready-list line per CRLF piece. "a" CRLF "b" CRLF gives
                ' "a", "b" and an empty third line.
                Dim Paste As String = My.Computer.Clipboard.GetText()
                Dim Split As String() = System.Text.RegularExpressions.Regex.Split(Paste, vbNewLine)
                Dim item As String
                For Each item In Split
                    NListReady.Items.Add(item)
                Next item
            End If
        Catch ex As Exception
            OLog("在备选歌词面板使用Ctrl+C时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub cMenuAnalyse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuAnalyse.Click
        Try
            If ListLyric.SelectedIndex < 0 Then
                MsgBox("未选择需要解析的歌词！", , "None Selected")
            ElseIf MsgBox("这会使程序认为选中的歌词仍是时间+歌词,并分解此项添加至末尾", MsgBoxStyle.YesNo, "Analysing") = MsgBoxResult.Yes Then
                ' The text must be longer than the 10-character stamp. A row holding only
                ' "[01:23.45]" is left alone.
                If ListLyric.Items(ListLyric.SelectedIndex).Text.Length > 10 Then
                    Dim TimeStamp As String = ListLyric.Items(ListLyric.SelectedIndex).Text.Substring(0, 10)
                    Dim LyricText As String = ListLyric.Items(ListLyric.SelectedIndex).Text.Substring(10)
                    ' Fixed positions are checked: "[" at 0, ":" at 3, "." at 6, "]" at 9. This
                    ' matches a stamp like "[01:23.45]".
                    If TimeStamp.IndexOf("[") = 0 And TimeStamp.LastIndexOf("]") = 9 And TimeStamp.IndexOf(":") = 3 And TimeStamp.LastIndexOf(".") = 6 Then
                        ' The selected row keeps its own timestamp and loses the prefix. A new
                        ' pair is appended at the end of both lists with the parsed time, e.g.
                        ' "01:23.45" and "Hello".
                        ListLyric.Items(ListLyric.SelectedIndex).Text = LyricText
                        ListTimeLine.Items.Add(TimeStamp.Substring(1, 8))
                        ListLyric.Items.Add(LyricText)
                    End If
                End If
            End If
        Catch ex As Exception
            OLog("解析歌词时发生错误:" & ex.Message)
        End Try
    End Sub
    'SourcePanel拖放
    Private Sub SourcePanel_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SourcePanel.DragDrop
        Try
            ' Only the first dropped file is used. Any others in the drop are ignored.
            Dim tmp As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            ' A .lrc file opens directly, and other extensions ask first. Both paths then run the
            ' same load sequence.
            If GetExtension(tmp).ToLower = ".lrc" Then
                ' LyricFile is set before RefreshLyric, which loads from it. IsChanged is cleared
                ' after loading, so the fresh document counts as unmodified.
                LyricFile = tmp
                RefreshLyric()
                IsNew = False
                SaveLateFile(LyricFile)
                OLog("打开文件" & LyricFile)
                IsChanged = False
                WriteLrcEditorINI(LyricFile)
            ElseIf MsgBox("不是lrc文件,是否继续打开？", MsgBoxStyle.YesNo, "Not LRC") = MsgBoxResult.Yes Then
                LyricFile = tmp
                RefreshLyric()
                IsNew = False
                SaveLateFile(LyricFile)
                OLog("打开非LRC文件" & LyricFile)
                IsChanged = False
                WriteLrcEditorINI(LyricFile)
            End If
        Catch ex As Exception
            OLog("拖放打开文件时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub SourcePanel_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SourcePanel.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' A file drop shows the Link effect. Anything else gets None, so DragDrop is never
            ' raised for it.
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    '导入拖放
    Private Sub NListReady_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NListReady.DragDrop
        Try

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim tmp As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
                ' .lrc and .txt files are imported into the ready list without a prompt. Other
                ' files need confirmation before IEport is called with False.
                If GetExtension(tmp).ToLower = ".lrc" Or GetExtension(tmp).ToLower = ".txt" Then
                    IEport(False, tmp)
                ElseIf MsgBox("非LRC文件或TXT文件,是否继续导入？", MsgBoxStyle.YesNo, "NOT LRC") = MsgBoxResult.Yes Then
                    IEport(False, tmp)
                End If
            End If
        Catch ex As Exception
            OLog("拖放导入时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub NListReady_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NListReady.DragEnter
        ' Same filter as SourcePanel_DragEnter: only file drops are accepted.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

End Class
