''' <summary>
''' Carries out the editor's main actions on MainForm: playing and pausing media, stamping the
''' playback position as a new lyric time, creating, opening and saving lyric files, keeping the
''' recent-file list, splitting, deleting and inserting rows, and starting helper programs.
''' ListTimeLine and ListLyric hold rows side by side, so row i's time belongs to row i's lyric, and
''' LrcNew puts a header row at index 0. Most edits change both lists and then call Combination. The
''' flags IsNew and IsChanged, together with LyricFile and CurrentMedia, are kept outside this
''' module and tell later calls whether a file already exists to save into and whether there are
''' unsaved edits.
''' </summary>
Module ModuleFormSub
    '常用子程序部分2
    Private TimeUsed As Integer = 0 '记录试用次数
    Public ShowForm As Boolean = False '避免窗口显示又最小化
    '播放音乐外（包括时钟播放）多做了一步处理
    Sub MediaPlay()
        ' Resuming a paused player keeps its position and the selections. Any other start reloads
        ' CurrentMedia from the beginning and resets AutoSelecter and ReadySelect to 0, so
        ' automatic selection begins again at the first row. When IsClockPlay is True,
        ' TimerPlayNoMusic provides the timing instead of the media player, with the same resets.
        Try
            If IsClockPlay = False Then
                If MainForm.MediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
                    MainForm.MediaPlayer.Ctlcontrols.play()
                Else
                    MainForm.MediaPlayer.URL = CurrentMedia
                    MainForm.MediaPlayer.settings.volume = My.Settings.DefaultVolume
                    ErrorWarning = False
                    AutoSelecter = 0
                    ReadySelect = 0
                    If MainForm.NListReady.Items.Count > 1 And IsNew = True Then '使焦点停留在第一个备选歌词上
                        MainForm.NListReady.SelectedIndex = ReadySelect
                    End If
                    If MainForm.MenuAutoSelect.Checked = True And MainForm.ListTimeLine.Items.Count > 0 Then '自动滚动选择歌词
                        MainForm.ListTimeLine.SelectedIndex = 0
                    End If
                End If
            Else
                MainForm.TimerPlayNoMusic.Enabled = True
                ErrorWarning = False
                AutoSelecter = 0
                ReadySelect = 0
                If MainForm.NListReady.Items.Count > 1 And IsNew = True Then
                    MainForm.NListReady.SelectedIndex = ReadySelect
                End If
                If MainForm.MenuAutoSelect.Checked = True And MainForm.ListTimeLine.Items.Count > 0 Then
                    MainForm.ListTimeLine.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub
    Sub MediaPause()
        ' Both the player and the no-music timer are stopped, so one call pauses either playing
        ' mode.
        MainForm.MediaPlayer.Ctlcontrols.pause()
        MainForm.TimerPlayNoMusic.Enabled = False
    End Sub
    '自动添加时间
    Sub AutoCreateTime()
        Try
            ' Only new lyrics get stamped. LrcOpen sets IsNew to False, so an opened file ignores
            ' this action.
            If IsNew = True Then
                If TimeUsed > 20 And Isreg = False Then '试用功能,限制使用次数
                    MsgBox("您为非注册用户,每次启动程序仅能使用15次此功能")
                    Exit Sub
                End If
                ' The position is in seconds and Offset is in milliseconds, so Offset is divided
                ' by 1000 first. For example, a position of 12.5 s with an Offset of 300 passes
                ' 12.2 to ReLrcTime.
                MainForm.TextTimeLine.Text = ReLrcTime(MainForm.MediaPlayer.Ctlcontrols.currentPosition - My.Settings.Offset / 1000)
                MainForm.ListTimeLine.Items.Add(MainForm.TextTimeLine.Text)
                ' A value of 1 takes the lyric from the prepared list NListReady, and 2 uses the
                ' fixed text in ForAdding. Any other value adds only the time row.
                If My.Settings.AddingFrom = 1 Then
                    If MainForm.NListReady.Items.Count > 0 Then
                        ' Prepared lines are used only while the lyric list, less its header
                        ' row, is shorter than the prepared list. After that, blank lyrics are added.
                        If MainForm.ListLyric.Items.Count - 1 < MainForm.NListReady.Items.Count Then
                            MainForm.ListLyric.Items.Add(MainForm.NListReady.Items.Item(MainForm.ListTimeLine.Items.Count - 2))
                            ' The highlight moves to the next prepared line, and it stops on the
                            ' last one.
                            If MainForm.NListReady.Items.Count > ReadySelect + 1 Then
                                MainForm.NListReady.SelectedIndex = ReadySelect + 1
                                ReadySelect = ReadySelect + 1
                            End If
                        Else
                            MainForm.ListLyric.Items.Add(" ")
                        End If
                    Else
                        MainForm.ListLyric.Items.Add(" ")
                        OLog("备选歌词为空,程序将自动添加一个空项")
                    End If
                ElseIf My.Settings.AddingFrom = 2 Then
                    MainForm.ListLyric.Items.Add(My.Settings.ForAdding)
                End If
                MainForm.ListTimeLine.SelectedIndex = MainForm.ListTimeLine.Items.Count - 1 '保持当前时间轴选取最新添加
                ' Rejected calls return before this line, so only completed stamps count.
                TimeUsed = TimeUsed + 1
            End If
        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub
    '新建新文件
    Sub LrcNew()
        ' The lyric is reset to a single header row at 00:00:00, and the tag boxes, file name and
        ' media are cleared. Because IsNew is True, the next SaveSource asks for a path.
        IsNew = True
        MainForm.ListLyric.Items.Clear()
        MainForm.ListTimeLine.Items.Clear()
        MainForm.ListLyric.Items.Add("Created by UltraLrcEditor")
        MainForm.ListTimeLine.Items.Add("00:00:00")
        MainForm.TextAl.Text = ""
        MainForm.TextAr.Text = ""
        MainForm.TextBy.Text = ""
        MainForm.TextTi.Text = ""
        MainForm.TextMedia.Text = ""
        MainForm.SourcePanel.Text = ""
        LyricFile = ""
        Lrcoff = "500"
        CurrentMedia = ""
        MainForm.MenuAutoSelect.Checked = False
        MainForm.MediaPlayer.URL = ""
        OLog("新建Lrc文件,所有内容被清空")
    End Sub
    '根据模板新建
    Sub LrcNew(ByVal Templet As String)
        ' Only the timestamps are taken from the template. Each one is stored in LrcTimeLine with
        ' a blank LrcChar entry, and TotalLine holds their count when RefreshList is called. The
        ' rest of the state is then reset as in LrcNew, and IsChanged is cleared, so a freshly
        ' loaded template does not count as an edit.
        Try
            If System.IO.File.Exists(Templet) = False Then
                MsgBox("模板文件不存在,程序将新建一个空白lrc文件", MsgBoxStyle.OkOnly, "Not Exists")
                LrcNew()
                Exit Sub
            End If
            MainForm.ListLyric.Items.Clear()
            MainForm.ListTimeLine.Items.Clear()
            MainForm.ListLyric.Items.Add("Created by UltraLrcEditor")
            MainForm.ListTimeLine.Items.Add("00:00:00")
            ' The template is read in the encoding held in UseCode.
            Dim LrcReader As New System.IO.StreamReader(Templet, UseCode)
            Dim ReadString As String = LrcReader.ReadLine()
            Dim iCount As Integer = 0
            ' At end of file ReadLine returns Nothing, and Visual Basic treats Nothing as equal to
            ' "", so the loop also ends there.
            Do While Not ReadString = ""
                ' A tag such as "[ti:" starts its line, so a lyric containing "ti:" is no tag.
                ' "[MediaFile]=" can start a line, so it uses >= 0.
                If ReadString.IndexOf("[ti:") = 0 Then
                ElseIf ReadString.IndexOf("[ar:") = 0 Then
                ElseIf ReadString.IndexOf("[al:") = 0 Then
                ElseIf ReadString.IndexOf("[by:") = 0 Then
                ElseIf ReadString.IndexOf("[offset:") = 0 Then
                ElseIf ReadString.IndexOf("[MediaFile]=") >= 0 Then
                Else
                    LrcChar(iCount) = " "
                    ' Every line that is not a tag must be at least 10 characters long, or
                    ' Substring throws and the Catch ends loading with a message, both lists
                    ' already cleared. "[01:23.45]" becomes "01:23.45".
                    LrcTimeLine(iCount) = ReadString.Substring(0, 10) '读取到时间字符串
                    LrcTimeLine(iCount) = LrcTimeLine(iCount).Replace("[", "") ''去掉[]
                    LrcTimeLine(iCount) = LrcTimeLine(iCount).Replace("]", "")
                    iCount = iCount + 1 '计数,处理下一行
                End If
                TotalLine = iCount '总数
                ReadString = LrcReader.ReadLine()
                ' Up to two blank lines in a row are skipped. A third blank line in a row ends
                ' reading, as if it were the end of the file.
                If ReadString = "" Then ReadString = LrcReader.ReadLine()
                If ReadString = "" Then ReadString = LrcReader.ReadLine()
            Loop
            LrcReader.Close()
            RefreshList()
            IsNew = True
            MainForm.TextAl.Text = ""
            MainForm.TextAr.Text = ""
            MainForm.TextBy.Text = ""
            MainForm.TextTi.Text = ""
            MainForm.TextMedia.Text = ""
            MainForm.SourcePanel.Text = ""
            LyricFile = ""
            Lrcoff = "500"
            CurrentMedia = ""
            MainForm.MenuAutoSelect.Checked = False
            MainForm.MediaPlayer.URL = ""
            Combination()
            IsChanged = False
        Catch ex As Exception
            MsgBox("读取过程中出现错误" & vbNewLine & ex.Message)
        End Try
    End Sub
    '打开Lrc文件
    Sub LrcOpen(Optional ByVal FileName As String = "")
        If IsChanged = True Then
            ' A Yes saves to the current LyricFile before it is replaced by the file being opened.
            If MsgBox("内容已更改,是否保存？", MsgBoxStyle.YesNo, "Save") = MsgBoxResult.Yes Then LrcSave(LyricFile)
        End If
        MainForm.OpenLrc.Filter = "LRC|*.lrc|所有文件|*.*"
        ' A file named by the caller, such as a recent file, is opened without the dialog.
        If FileName <> "" OrElse MainForm.OpenLrc.ShowDialog() = DialogResult.OK Then
            If FileName = "" Then FileName = MainForm.OpenLrc.FileName
            If System.IO.File.Exists(FileName) = True Then
                LyricFile = FileName
                RefreshLyric()
                ' With IsNew False, AutoCreateTime no longer stamps, and SaveSource writes
                ' straight back to LyricFile without asking for a path.
                IsNew = False
                SaveLateFile(LyricFile) '专门处理最近文件过程
                OLog("打开文件" & LyricFile)
            End If
        Else
            ' A cancelled dialog changes nothing, so unsaved edits stay marked as changed.
            Exit Sub
        End If
        WriteLrcEditorINI(LyricFile) '记录上一次修改的文件
        Combination() '源代码写入到源文件面板
        ' The lists now match the file on disk, so the changed flag is cleared.
        IsChanged = False
    End Sub
    '保存源文件(Lrc)到硬盘
    Sub SaveSource()
        ' The text of SourcePanel is written, not the two lists. RefreshLyric then reloads the
        ' lists, so edits made directly in the source show up in the rows.
        Try
            If IsNew = True Then
                ' A new lyric is saved through the dialog, which opens in TimingLyric under the
                ' program folder.
                MainForm.SaveLrc.InitialDirectory = My.Application.Info.DirectoryPath & "\TimingLyric"
                If MainForm.SaveLrc.ShowDialog() = DialogResult.OK Then
                    LyricFile = MainForm.SaveLrc.FileName
                    ' False makes the writer overwrite the file rather than append to it.
                    Dim Writer As New System.IO.StreamWriter(LyricFile, False, UseCode)
                    Writer.Write(MainForm.SourcePanel.Text)
                    Writer.Close()
                Else
                    ' A cancelled dialog leaves the lyric new and unsaved.
                    Exit Sub
                End If
                ' After the first save the lyric has a file, so later saves skip the dialog.
                IsNew = False
                OLog("源文件已被保存,即将刷新列表以反映源文件的改动")
                RefreshLyric()
            Else
                Dim Writer As New System.IO.StreamWriter(LyricFile, False, UseCode)
                Writer.Write(MainForm.SourcePanel.Text)
                Writer.Close()
                OLog("源文件已被保存,即将刷新列表以反映源文件的改动")
                RefreshLyric()
            End If
        Catch ex As Exception
            OLog("保存源文件时出现错误:" & ex.Message)
        End Try
    End Sub
    '记录最近文件的子程序
    Sub SaveLateFile(ByVal sLateFile As String)
        ' A lyric that has no file yet, as after a cancelled first save, is not recorded.
        If sLateFile = "" Then Exit Sub
        Try
            ' This is a relative path, so it is resolved against the current directory. It is
            ' created on the first save.
            Dim LateString As String = ""
            Dim LateReader As System.IO.StreamReader = Nothing
            If System.IO.File.Exists("LateFile.uli") Then
                LateReader = New System.IO.StreamReader("LateFile.uli")
                LateString = LateReader.ReadLine()
            End If
            Dim i As Integer = 1
            ' The new path takes slot 0, and up to three older entries from LateFile.uli fill
            ' slots 1 to 3; an older entry of the same path is dropped.
            LatePath(0) = sLateFile
            ' Reading stops at an empty line, at the end of the file, or once three older entries
            ' are kept. For example, if the file lists A, B, C, D and B is opened, the slots
            ' become B, A, C, D.
            Do While LateString <> "" And i < 4
                If LateString <> sLateFile Then
                    LatePath(i) = LateString
                    i = i + 1
                End If
                LateString = LateReader.ReadLine()
            Loop
            If LateReader IsNot Nothing Then LateReader.Close()
            Dim LateWriter As New System.IO.StreamWriter("LateFile.uli")
            MainForm.MenuLatest.Properties.Visible = True
            ' i holds the number of filled slots, from 1 to 4. Menu items past that count keep
            ' whatever text and visibility they already had.
            For j As Integer = 0 To i - 1
                LateWriter.WriteLine(LatePath(j))
                Select Case j
                    Case 0
                        MainForm.nMenuLate1.Properties.Text = LatePath(j)
                        MainForm.nMenuLate1.Properties.Visible = True
                    Case 1
                        MainForm.nMenuLate2.Properties.Text = LatePath(j)
                        MainForm.nMenuLate2.Properties.Visible = True
                    Case 2
                        MainForm.nMenuLate3.Properties.Text = LatePath(j)
                        MainForm.nMenuLate3.Properties.Visible = True
                    Case 3
                        MainForm.nMenuLate4.Properties.Text = LatePath(j)
                        MainForm.nMenuLate4.Properties.Visible = True
                End Select
            Next
            LateWriter.Close()
        Catch ex As Exception
            OLog("保存最近的文件时发生错误:" & ex.Message)
        End Try
    End Sub
    '分解语句
    Sub BreakInsert(ByVal OrginString As String, ByVal iCount As Integer)
        ' The lyric at row iCount is split at its first "/". The text before the slash becomes a
        ' new row at iCount, and the text after it stays in the original row, which moves to
        ' iCount + 1. For example, "a/b" at row 3 becomes "a" at row 3 and "b" at row 4.
        Try
            ' Without a "/", IndexOf returns -1 and Substring throws before any row changes, so
            ' the lists stay as they were and only a log line is written.
            Dim SubString1 As String = OrginString.Substring(0, OrginString.IndexOf("/"))
            Dim SubString2 As String = OrginString.Substring(OrginString.IndexOf("/") + 1)
            MainForm.ListLyric.Items.Item(iCount).Text = SubString2
            MainForm.ListLyric.Items.Insert(iCount, SubString1)
            ' The time at iCount is read before the insert, so both halves share the original
            ' time.
            MainForm.ListTimeLine.Items.Insert(iCount, MainForm.ListTimeLine.Items.Item(iCount).Text)
        Catch ex As Exception
            OLog("分解时发生错误:" & ex.Message)
        End Try
    End Sub
    '删除选项
    Sub DeleteItem()
        ' This is set even when no row is selected.
        IsChanged = True
        Try
            If MainForm.ListTimeLine.SelectedIndex >= 0 Then
                Dim ListIndex As Integer = MainForm.ListTimeLine.SelectedIndex
                ' This is the row in its source form, "[time]lyric". It is kept in NListRecovery
                ' and is also the text removed from SourcePanel below.
                Dim SourceString As String = "[" & MainForm.ListTimeLine.Items.Item(ListIndex).Text & "]" & MainForm.ListLyric.Items.Item(ListIndex).Text
                MainForm.NListRecovery.Items.Add(SourceString)
                ' Settings decide whether the time column, the lyric column, or both lose the row.
                If My.Settings.DelTime = True Then MainForm.ListTimeLine.Items.RemoveAt(ListIndex) '删除时间行
                If My.Settings.DelLrc = True Then MainForm.ListLyric.Items.RemoveAt(ListIndex) '删除歌词行
                MainForm.SourcePanel.Text = MainForm.SourcePanel.Text.Replace(SourceString, "") '源代码删除部分
                ' The selection stays at the same index, or moves to the last row if the deleted
                ' row was last. On an empty list this gives -1, which clears the selection.
                If MainForm.ListTimeLine.Items.Count > ListIndex Then
                    MainForm.ListTimeLine.SelectedIndex = ListIndex
                Else
                    MainForm.ListTimeLine.SelectedIndex = MainForm.ListTimeLine.Items.Count - 1
                End If
            End If
            Combination()
        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub
    '插入歌词行
    Sub InsertItem()
        IsChanged = True
        ' Nothing is inserted unless CheckTime returns "OK", but Combination still runs
        ' afterwards.
        If CheckTime(MainForm.TextTimeLine.Text) = "OK" Then
            ' With no row selected, the new pair is appended to both lists and added to the source
            ' text as a new "[time]lyric" line.
            If MainForm.ListTimeLine.SelectedIndex < 0 Then
                MainForm.ListTimeLine.Items.Add(MainForm.TextTimeLine.Text)
                MainForm.ListLyric.Items.Add(MainForm.TextLyric.Text)
                With MainForm.SourcePanel
                    .Text = .Text & Environment.NewLine & "[" & MainForm.TextTimeLine.Text & "]" & MainForm.TextLyric.Text
                End With
            Else
                Dim SelectIndex As Integer = MainForm.SourcePanel.Text.IndexOf("[" & MainForm.ListTimeLine.Items.Item(MainForm.ListTimeLine.SelectedIndex).Text & "]" & MainForm.ListLyric.Items.Item(MainForm.ListLyric.SelectedIndex).Text)
                ' Each list inserts before its own selected row, so the new time and lyric go in
                ' front of the current selection.
                MainForm.ListTimeLine.Items.Insert(MainForm.ListTimeLine.SelectedIndex, MainForm.TextTimeLine.Text)
                MainForm.ListLyric.Items.Insert(MainForm.ListLyric.SelectedIndex, MainForm.TextLyric.Text)
            End If
        End If
        Combination()
    End Sub
    '启动插件
    Sub LaunchPlugin(ByVal PluginName As String)
        Try
            ' Helper programs are looked for in the Plugin folder under the program directory,
            ' except LrcTool.exe, which is looked for in Tools.
            Dim NameTemp As String = My.Application.Info.DirectoryPath & "\Plugin\" & PluginName
            If PluginName = "LrcTool.exe" Then NameTemp = My.Application.Info.DirectoryPath & "\Tools\" & PluginName
            If System.IO.File.Exists(NameTemp) = True Then
                ' WaitFileName gets the same path as NameTemp, and it is assigned before the
                ' WaitForElse thread starts.
                WaitFileName = My.Application.Info.DirectoryPath & "\Plugin\" & PluginName
                If PluginName = "LrcTool.exe" Then WaitFileName = My.Application.Info.DirectoryPath & "\Tools\" & PluginName
                Dim TurnToMain As New System.Threading.Thread(AddressOf WaitForElse)
                TurnToMain.Start()
                ' The main window and both docking panels are hidden, and TimerFormSeeker is
                ' turned on while the helper runs. The balloon shows for 3000 ms.
                MainForm.Visible = False
                MainForm.NDockingLyric.Hide()
                MainForm.NDockingList.Hide()
                ShowForm = False
                MainForm.TimerFormSeeker.Enabled = True
                ShowBallon("已启动" & PluginName & ",主程序将转入后台运行", PluginName & " Launched", 3000, ToolTipIcon.Info)
            Else
                MsgBox("找不到" & PluginName, MsgBoxStyle.OkOnly, "File Not Exsit")
                OLog("Lost " & PluginName)
            End If
        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub
End Module
