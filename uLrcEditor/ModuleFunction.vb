' Loads, edits and saves LRC lyric files through MainForm's two parallel lists, one of time stamps
' and one of lyric text, which every routine here treats as index-aligned. At start-up
' ReadLrcFileName sets LyricFile from the INI file. RefreshLyric then parses that file into the
' module-level tag variables and the LrcTimeLine and LrcChar arrays. RefreshList copies the arrays
' into the lists, and Combination rebuilds the LRC text in the source panel. Saving, plain-text
' import and export, sorting and undo work on the list items directly, and OLog is the common sink
' for messages, writing to the form's log box and to LogFile.
Imports System.IO

Module ModuleFunction
    ''' <summary>
    ''' Only the first line of LrcEditor.INI, looked up in the current directory, is read, and the
    ''' name is whatever follows the 14-character marker, so "[LrcFileName]=song.lrc" gives
    ''' "song.lrc". An empty INI file makes ReadLine return Nothing, so IndexOf throws and the catch
    ''' sets "Error", as it does for a missing file.
    ''' </summary>
    Public Sub ReadLrcFileName()
        Try
            Dim sr As New StreamReader("LrcEditor.INI")
            Dim IniLine As String
            IniLine = sr.ReadLine()
            If Not IniLine.IndexOf("[LrcFileName]=") < 0 Then
                LyricFile = IniLine.Substring(IniLine.IndexOf("[LrcFileName]=") + 14)
            Else
                ' A name that doesn't exist fails File.Exists in RefreshLyric, which then starts a
                ' blank lyric.
                LyricFile = "No Match Text"
            End If
            sr.Close()
            OLog("外部配置文件读取完毕")
        Catch ex As Exception
            Logger("读取外部配置文件时出现错误" & vbNewLine & ex.Message)
            ' RefreshLyric checks for this exact value and starts a new lyric instead of reading.
            LyricFile = "Error"
        End Try
    End Sub
    Public Sub Logger(ByVal LogText As String)
        OLog(LogText)
    End Sub
    Public Sub RefreshLyric()
        OLog("开始读入歌词文件")
        Try
            ' With no readable file the lists and tags are left as they were; only IsNew and
            ' LyricFile change.
            If File.Exists(LyricFile) = False Or LyricFile = "Error" Then
                OLog("文件不存在或结构已被破坏,程序将新建一个空白Lrc歌词")
                IsNew = True
                LyricFile = ""
            Else
                MainForm.ListTimeLine.Items.Clear()
                MainForm.ListLyric.Items.Clear()
                ' A file without some tags or the media line keeps none of an earlier file's.
                Lrcti = Nothing
                Lrcar = Nothing
                Lrcal = Nothing
                Lrcby = Nothing
                Lrcoff = "500"
                CurrentMedia = ""
                ' Reads with the encoding in UseCode, while LrcSave writes with StreamWriter's
                ' default UTF-8.
                Dim ReadLycFile As New StreamReader(LyricFile, UseCode)
                Dim Clip As String
                Clip = ReadLycFile.ReadLine()
                Dim Line As Integer
                Line = 0
                Dim TempMFile As String
                ' ReadLine returns Nothing at the end of the file, and Nothing equals "" in a VB
                ' string comparison, so the loop ends there too. An empty first line ends it
                ' before anything is read.
                Do While Not Clip = ""
                    ' A tag starts its line, so a lyric that contains "ti:" stays a lyric.
                    If Clip.IndexOf("[ti:") = 0 Then
                        ' Replace drops every "]" in the line, not just the closing one, so
                        ' "[ti:A]B]" gives "AB".
                        Lrcti = Clip.Replace("[ti:", "")
                        Lrcti = Lrcti.Replace("]", "")
                    ElseIf Clip.IndexOf("[ar:") = 0 Then
                        Lrcar = Clip.Replace("[ar:", "")
                        Lrcar = Lrcar.Replace("]", "")
                    ElseIf Clip.IndexOf("[al:") = 0 Then
                        Lrcal = Clip.Replace("[al:", "")
                        Lrcal = Lrcal.Replace("]", "")
                    ElseIf Clip.IndexOf("[by:") = 0 Then
                        Lrcby = Clip.Replace("[by:", "")
                        Lrcby = Lrcby.Replace("]", "")
                    ElseIf Clip.IndexOf("[offset:") = 0 Then
                        Lrcoff = Clip.Replace("[offset:", "")
                        Lrcoff = Lrcoff.Replace("]", "")
                    ElseIf Clip.IndexOf("[MediaFile]=") >= 0 Then
                        TempMFile = Clip.Substring(12)
                        If File.Exists(TempMFile) Or File.Exists("..\" & TempMFile) Then
                            CurrentMedia = TempMFile
                        End If
                    Else
                        ' Any other line is taken as a 10-character stamp plus text, so
                        ' "[01:23.45]Hello" gives time "01:23.45" and lyric "Hello". A line
                        ' shorter than 10 characters throws, which ends the read in the catch with
                        ' the lists already cleared.
                        LrcChar(Line) = Clip.Substring(10)
                        LrcTimeLine(Line) = Clip.Substring(0, 10)
                        LrcTimeLine(Line) = LrcTimeLine(Line).Replace("[", "")
                        LrcTimeLine(Line) = LrcTimeLine(Line).Replace("]", "")
                        Line += 1
                    End If
                    ' Slots past the new TotalLine may still hold an earlier file's entries;
                    ' RefreshList stops before them.
                    TotalLine = Line
                    Clip = ReadLycFile.ReadLine()
                    ' Up to two blank lines in a row are skipped; a third one, or the end of the
                    ' file, ends reading.
                    If Clip = "" Then Clip = ReadLycFile.ReadLine()
                    If Clip = "" Then Clip = ReadLycFile.ReadLine()
                Loop
                MainForm.TextAl.Text = Lrcal
                MainForm.TextAr.Text = Lrcar
                MainForm.TextBy.Text = Lrcby
                MainForm.TextTi.Text = Lrcti
                MainForm.TextMedia.Text = CurrentMedia
                ReadLycFile.Close()
                OLog("Lrc文件读取完毕,刷新列表")
                ' RefreshList must run first, because Combination builds its text from the list
                ' items rather than from the arrays.
                RefreshList()
                Combination()
            End If
        Catch ex As Exception
            MsgBox("读取过程中出现错误" & vbNewLine & ex.Message)
            Logger(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds rows without clearing the lists, so callers clear them first, as RefreshLyric does.
    ''' Copying starts at StartPosition, not at 0.
    ''' </summary>
    Public Sub RefreshList()
        Dim StartRefresh As Integer = 0
        Try
            For StartRefresh = StartPosition To TotalLine - 1
                ' An empty string also equals Nothing here, so blank stamps are skipped along with
                ' their lyric.
                If LrcTimeLine(StartRefresh) = Nothing Then
                    ' An empty slot is passed over; the For moves on by itself.
                Else
                    MainForm.ListTimeLine.Items.Add(LrcTimeLine(StartRefresh))
                    MainForm.ListLyric.Items.Add(LrcChar(StartRefresh))
                End If
            Next
        Catch ex As Exception
            MsgBox("读取过程中出现错误")
            Logger(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a position in seconds into "mm:ss.xx". The fraction below one hundredth is dropped,
    ''' and for positions of 0.01 or more one more hundredth is taken off, so 83.456 becomes 83.44
    ''' and then "01:23.44". For 0 the text is "00:00", a "." is added at length 5, and zeros pad it
    ''' to "00:00.00".
    ''' </summary>
    Public Function ReLrcTime(ByVal Position As Double)
        Dim ReturnText As String
        ReturnText = "00:00.00"
        Try
            Dim MiniSecond As Double
            MiniSecond = Position Mod 0.01
            If Position >= 0.01 Then Position -= 0.01
            Position -= MiniSecond
            Dim Minute As Integer
            Minute = 0
            While Position >= 60
                Minute += 1
                Position -= 60
            End While
            Dim CombinationM As String

            If (Minute < 10) Then
                CombinationM = "0" & Minute.ToString
            Else
                CombinationM = Minute.ToString
            End If
            Dim CombinationP As String
            If Position < 10 Then
                CombinationP = "0" & Position.ToString
            Else
                CombinationP = Position.ToString
            End If

            ReturnText = CombinationM & ":" & CombinationP

            ' Extra digits are cut rather than rounded; minute counts of 100 or more also push the
            ' seconds text past the 8-character limit.
            If ReturnText.Length >= 8 Then
                ReturnText = ReturnText.Substring(0, 8)
            End If

            If ReturnText.Length = 5 Then ReturnText &= "."

            While ReturnText.Length < 8
                ReturnText &= "0"
            End While
            Return ReturnText
        Catch ex As Exception
            ' Any exception gives this placeholder instead of a time.
            ReLrcTime = "??:??.??"
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Returns a status message instead of throwing: a mismatch message, a success message, or the
    ''' exception text.
    ''' </summary>
    Public Function LrcSave(ByVal AsName As String)
        Try
            If Not (MainForm.ListTimeLine.Items.Count = MainForm.ListLyric.Items.Count) Then
                Return "时间表与歌词不匹配！"
            End If

            ' Defaults are written into the form's text boxes themselves, so they stay visible
            ' after saving.
            If MainForm.TextBy.Text = "" Then MainForm.TextBy.Text = "VelleVik LrcEditor"
            If MainForm.TextAr.Text = "" Then MainForm.TextAr.Text = "Dalvivik"

            ' The check ignores case, so "song.LRC" is saved over itself.
            If AsName.LastIndexOf(".") < 0 OrElse Not AsName.Substring(AsName.LastIndexOf(".")).ToLower = ".lrc" Then
                AsName &= ".lrc"
            End If

            ' Overwrites any existing file of that name.
            Dim SaveFile As New StreamWriter(AsName)
            SaveFile.WriteLine("[ti:" & MainForm.TextTi.Text & "]")
            SaveFile.WriteLine("[ar:" & MainForm.TextAr.Text & "]")
            SaveFile.WriteLine("[al:" & MainForm.TextAl.Text & "]")
            SaveFile.WriteLine("[by:" & MainForm.TextBy.Text & "]")
            ' The offset loaded with the file; 500 when it had none or the lyric is new.
            SaveFile.WriteLine("[offset:" & Lrcoff & "]")
            Dim j As Integer
            ' Row j of each list is written as one line, which relies on the count check above.
            For j = 0 To MainForm.ListTimeLine.Items.Count - 1
                SaveFile.WriteLine("[" & MainForm.ListTimeLine.Items(j).Text & "]" & MainForm.ListLyric.Items(j).Text)
            Next
            ' The media line is written only if the path exists relative to the current directory,
            ' so a media file that RefreshLyric accepted only through the parent folder is left
            ' out.
            If Not MainForm.TextMedia.Text = "" And File.Exists(MainForm.TextMedia.Text) Then
                SaveFile.WriteLine("[MediaFile]=" & MainForm.TextMedia.Text)
            End If
            SaveFile.Close()

            ' Later saves go to the name actually written, including any added ".lrc".
            LyricFile = AsName
            IsNew = False
            Return "保存成功！"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Builds the same text LrcSave writes, for display in SourcePanel, but without filling default
    ''' tags, without checking that the media file exists and without a newline after the media
    ''' line.
    ''' </summary>
    Public Sub Combination()
        Dim Total As String = ""
        Total &= ("[ti:" & MainForm.TextTi.Text & "]" & vbNewLine)
        Total &= ("[ar:" & MainForm.TextAr.Text & "]" & vbNewLine)
        Total &= ("[al:" & MainForm.TextAl.Text & "]" & vbNewLine)
        Total &= ("[by:" & MainForm.TextBy.Text & "]" & vbNewLine)
        Total &= ("[offset:" & Lrcoff & "]" & vbNewLine)
        Dim i As Integer
        For i = 0 To MainForm.ListTimeLine.Items.Count - 1
            Total &= ("[" & MainForm.ListTimeLine.Items(i).Text & "]" & MainForm.ListLyric.Items(i).Text & vbNewLine)
        Next
        If Not MainForm.TextMedia.Text = "" Then
            Total &= ("[MediaFile]=" & MainForm.TextMedia.Text)
        End If
        MainForm.SourcePanel.Text = Total
        MainForm.ListTimeLine.Refresh()
        MainForm.ListLyric.Refresh()
    End Sub

    ''' <summary>
    ''' With IsEx False, lines of IEFileName are added to NListReady; with IsEx True, every lyric
    ''' text in ListLyric is written to IEFileName, one per line. A missing import file does
    ''' nothing.
    ''' </summary>
    Public Sub IEport(ByVal IsEx As Boolean, ByVal IEFileName As String)
        OLog("导入文件" & IEFileName)
        If IsEx = False Then
            If File.Exists(IEFileName) Then
                Dim ReadReady As New StreamReader(IEFileName, ReadyEncode)
                Dim Clip As String = ""
                ' The comparison is case-sensitive, so a ".LRC" file is read as plain text.
                If GetExtension(IEFileName) = ".lrc" Then
                    OLog("文件类型为lrc,程序将自动读取其中信息")
                    ShowBallon("文件类型为lrc,程序将自动读取其中信息并进行过滤", "Importing Lrc", 3000, ToolTipIcon.Info)
                    Clip = ReadReady.ReadLine()
                    Do While Not Clip = ""
                        ' Keeps lines shaped like "[01:23.45]text", where ":" sits 3 after the
                        ' first "[" and "." sits 3 after the first ":". A tag line such as
                        ' "[ti:x]" has no "." at position 6 and is dropped. The first 10
                        ' characters, the stamp, are cut off.
                        If Clip.IndexOf("[") + 3 = Clip.IndexOf(":") And Clip.IndexOf(":") + 3 = Clip.IndexOf(".") Then
                            Clip = Clip.Substring(10)
                            MainForm.NListReady.Items.Add(Clip)
                        End If
                        Clip = ReadReady.ReadLine()
                        If Clip = "" Then Clip = ReadReady.ReadLine()
                        If Clip = "" Then Clip = ReadReady.ReadLine()
                    Loop

                Else
                    OLog("非lrc文件,程序将逐行进行读取")
                    Clip = ReadReady.ReadLine()
                    ' Plain text stops at the first blank line, with no skipping as in the LRC
                    ' branch.
                    Do While Not Clip = ""
                        MainForm.NListReady.Items.Add(Clip)
                        Clip = ReadReady.ReadLine()
                    Loop
                End If
                ReadReady.Close()
            End If
        ElseIf IsEx = True Then
            ' This local TotalLine hides the module-level one, which is left unchanged.
            Dim TotalLine As Integer
            Dim i As Integer
            TotalLine = MainForm.ListLyric.Items.Count
            ' An empty lyric list creates no export file.
            If TotalLine > 0 Then
                Dim StreamExport As New StreamWriter(IEFileName)
                For i = 0 To TotalLine - 1
                    StreamExport.WriteLine(MainForm.ListLyric.Items(i).Text)
                Next
                StreamExport.Close()
            End If
        End If
    End Sub
    Public Function GetExtension(ByVal FileName As String) As String
        Try
            Return My.Computer.FileSystem.GetFileInfo(FileName).Extension
        Catch ex As Exception
            Return FileName
        End Try
    End Function
    ''' <summary>
    ''' Returns only the file-name part of the path; exceptions from GetFileInfo are not caught
    ''' here.
    ''' </summary>
    Public Function RipName(ByVal PathName As String)
        Return My.Computer.FileSystem.GetFileInfo(PathName).Name
    End Function
    ''' <summary>
    ''' DoSaving is used as a ring of My.Settings.MaxUndoTimes entries, and DoCount wraps to 0. A new
    ''' edit starts a new history, so UndoTimes goes back to 0. Any failure is ignored and DoCount is
    ''' not advanced.
    ''' </summary>
    Public Sub SaveDo()
        Try
            ' The index fields are written before the Items lookups, so if a lookup throws, this
            ' entry keeps new indexes with old text while DoCount stays put.
            DoSaving(DoCount).LrcCount = MainForm.ListLyric.SelectedIndex
            DoSaving(DoCount).TimeCount = MainForm.ListTimeLine.SelectedIndex
            DoSaving(DoCount).sLrc = MainForm.ListLyric.Items(MainForm.ListLyric.SelectedIndex).Text
            DoSaving(DoCount).sTimeLine = MainForm.ListTimeLine.Items(MainForm.ListTimeLine.SelectedIndex).Text
            DoCount += 1
            DoCount = DoCount Mod My.Settings.MaxUndoTimes
            UndoTimes = 0
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Undo()
        Try
            ' Restores the entry UndoTimes + 1 places before DoCount around the ring, newest first.
            ' For example, with DoCount 3, the calls restore entries 2, 1 and 0, then stop at an
            ' entry never saved or after a whole round; with DoCount wrapped to 0, entry
            ' MaxUndoTimes - 1 comes first.
            Dim Entry As Integer = (DoCount - UndoTimes - 1 + My.Settings.MaxUndoTimes) Mod My.Settings.MaxUndoTimes
            If UndoTimes >= My.Settings.MaxUndoTimes OrElse DoSaving(Entry).sLrc Is Nothing Then Exit Sub
            ' Selection is restored first so that the two Items lookups below address the saved
            ' rows.
            MainForm.ListLyric.SelectedIndex = DoSaving(Entry).LrcCount
            MainForm.ListTimeLine.SelectedIndex = DoSaving(Entry).TimeCount
            MainForm.ListLyric.Items(MainForm.ListLyric.SelectedIndex).Text = DoSaving(Entry).sLrc
            MainForm.ListTimeLine.Items(MainForm.ListTimeLine.SelectedIndex).Text = DoSaving(Entry).sTimeLine
            UndoTimes += 1
        Catch ex As Exception
            OLog("There is an error using undo" & vbNewLine & "DoCount=" & DoCount.ToString & vbNewLine & "UndoTimes=" & UndoTimes.ToString & ex.Message & vbNewLine)
        End Try
    End Sub
    Public Sub Redo()
        Try
            ' Works only after a successful Undo, and each success lowers UndoTimes, so redos
            ' cannot outnumber the undos since the last SaveDo.
            If UndoTimes > 0 Then
                MainForm.ListLyric.SelectedIndex = DoSaving(DoCount - UndoTimes + 1).LrcCount
                MainForm.ListTimeLine.SelectedIndex = DoSaving(DoCount - UndoTimes + 1).TimeCount
                MainForm.ListLyric.Items(MainForm.ListLyric.SelectedIndex).Text = DoSaving(DoCount - UndoTimes + 1).sLrc
                MainForm.ListTimeLine.Items(MainForm.ListTimeLine.SelectedIndex).Text = DoSaving(DoCount - UndoTimes + 1).sTimeLine
                UndoTimes -= 1
            End If
        Catch ex As Exception
            OLog("There is an error using redo" & vbNewLine & "DoCount=" & DoCount.ToString & vbNewLine & "UndoTimes=" & UndoTimes.ToString & ex.Message & vbNewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Sorts both lists by time stamp while keeping each lyric beside its stamp.
    ''' </summary>
    Public Sub ReSorted()
        Try
            OLog("开始完全时间线排序")
            Dim ListCount As Integer
            ListCount = MainForm.ListTimeLine.Items.Count
            ' VB array bounds are upper indexes, so these hold ListCount + 1 slots, and the last
            ' one is never filled.
            Dim ListTimeSort(ListCount) As String
            Dim ListLyricSort(ListCount) As String
            Dim i As Integer
            For i = 0 To MainForm.ListTimeLine.Items.Count - 1
                ListTimeSort(i) = MainForm.ListTimeLine.Items(i).Text
                ListLyricSort(i) = MainForm.ListLyric.Items(i).Text
            Next
            MainForm.ListLyric.Items.Clear()
            MainForm.ListTimeLine.Items.Clear()
            Dim j As Integer
            ' Stamps are re-added with Sorted on, and it is turned off again before the lyrics are
            ' added, so only ListTimeLine is ordered. In text order, zero-padded stamps such as
            ' "01:05.00" and "10:00.00" compare the same way as the times they stand for.
            MainForm.ListTimeLine.Sorted = True
            For j = 0 To ListCount - 1
                MainForm.ListTimeLine.Items.Add(ListTimeSort(j))
            Next
            MainForm.ListTimeLine.Sorted = False
            Dim k As Integer
            Dim m As Integer
            ' Lyrics are paired back by matching stamp text. Each old stamp is used once, so two equal
            ' stamps keep their two lyrics in their old order.
            For k = 0 To ListCount - 1
                For m = 0 To ListCount - 1
                    If MainForm.ListTimeLine.Items(k).Text = ListTimeSort(m) Then
                        MainForm.ListLyric.Items.Add(ListLyricSort(m))
                        ' Clearing the matched copy stops a later equal stamp from reusing it.
                        ListTimeSort(m) = Nothing
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ' A failure part way through leaves the lists only as far as they were rebuilt.
            OLog("在完全排序时出现错误:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the strings "OK" or "False", not a Boolean. The pattern is unanchored and its "."
    ''' matches any character, so "01:23:45" passes, and so does any longer text containing such a
    ''' run.
    ''' </summary>
    Public Function CheckTime(ByVal SelectItem As String)
        Try
            If System.Text.RegularExpressions.Regex.IsMatch(SelectItem, "\d\d:\d\d.\d\d") Then
                Return "OK"
            Else
                Return "False"
            End If
        Catch ex As Exception
            OLog("检测时间合法性时发生错误:" & ex.Message)
            Return "False"
        End Try

    End Function
    ''' <summary>
    ''' sIcon is converted to the tip's icon type; sTime is the display time in milliseconds passed
    ''' to ShowBalloonTip.
    ''' </summary>
    Public Sub ShowBallon(ByVal sText As String, ByVal sTitle As String, ByVal sTime As Integer, Optional ByVal sIcon As Integer = ToolTipIcon.Info)
        With MainForm.NotifyShow
            .BalloonTipIcon = sIcon
            .BalloonTipText = sText
            .BalloonTipTitle = sTitle
            .ShowBalloonTip(sTime)
        End With
    End Sub
    ''' <summary>
    ''' All errors are swallowed, so logging never stops a caller; if appending to NTextLog fails,
    ''' the file write is skipped too. The box and the file each read the clock separately, so their
    ''' times can differ slightly.
    ''' </summary>
    Public Sub OLog(ByVal Log As String)
        Try
            Dim NowTime As String = DateAndTime.Now.ToString()
            Dim LogText As String = vbNewLine & NowTime & vbNewLine & Log
            With MainForm.NTextLog
                .Text &= vbNewLine & DateAndTime.Now.ToString & vbNewLine & Log
            End With

            ' True opens LogFile for appending, creating it if needed.
            Dim WriteLog As New System.IO.StreamWriter(LogFile, True)
            WriteLog.Write(LogText)
            WriteLog.Close()
        Catch ex As Exception

        End Try
    End Sub

End Module
