' Helper routines for the main form's editing: saving the last opened file name, keyboard
' navigation and commit in the edit boxes, bracket checking of the source text, and copying lyric
' text between rows. TextKeyDown and CopyLrc change the ListTimeLine and ListLyric rows and then
' call Combination to rebuild the source text from them. CheckValue calls ReturnStatus first to
' clear earlier highlighting, then calls ChangeStatus for each bracket error; this marks the
' character and puts the error and its line into the dock title.
Imports System.IO

Module ModSmallUse
    Public Sub WriteLrcEditorINI(ByVal wLrcFile As String)
        If File.Exists(wLrcFile) And GetExtension(wLrcFile).ToLower = ".lrc" Then
            ' StreamWriter on a path replaces the file, so the INI only ever holds the last file
            ' written here.
            Dim buiWriteINI As New StreamWriter(My.Application.Info.DirectoryPath & "\LrcEditor.INI")
            buiWriteINI.WriteLine("[LrcFileName]=" & wLrcFile)
            buiWriteINI.Close()
        End If
    End Sub

    Public Sub TextKeyDown(ByVal eKey As System.Windows.Forms.KeyEventArgs)
        Dim ListIndex As Integer = MainForm.ListLyric.SelectedIndex
        If eKey.Control Then
            Select Case eKey.KeyCode
                Case Keys.Up
                    ' Ctrl+Up and Ctrl+Down wrap around: Up at row 0 of 5 rows selects row 4, and
                    ' Down at row 4 selects row 0.
                    If ListIndex > 0 Then
                        MainForm.ListLyric.SelectedIndex = ListIndex - 1
                    ElseIf ListIndex = 0 And MainForm.ListLyric.Items.Count > 0 Then
                        MainForm.ListLyric.SelectedIndex = MainForm.ListLyric.Items.Count - 1
                    End If
                Case Keys.Down
                    ' With no selection (-1) and at least one row, Down selects row 0; with no
                    ' rows nothing happens.
                    If ListIndex < MainForm.ListLyric.Items.Count - 1 Then
                        MainForm.ListLyric.SelectedIndex = ListIndex + 1
                    ElseIf ListIndex = MainForm.ListLyric.Items.Count - 1 And MainForm.ListLyric.Items.Count > 0 Then
                        MainForm.ListLyric.SelectedIndex = 0
                    End If
                Case Keys.End
                    If MainForm.ListLyric.Items.Count > 0 Then
                        MainForm.ListLyric.SelectedIndex = MainForm.ListLyric.Items.Count - 1
                    End If
                Case Keys.Home
                    If MainForm.ListLyric.Items.Count > 0 Then
                        MainForm.ListLyric.SelectedIndex = 0
                    End If
            End Select
        Else
            If eKey.KeyCode = Keys.Enter Then
                IsChanged = True
                SaveDo()
                Try
                    ' The time box must pass CheckTime and a row must be selected; otherwise the
                    ' lists stay as they are.
                    If CheckTime(MainForm.TextTimeLine.Text) = "OK" And MainForm.ListTimeLine.SelectedIndex >= 0 Then
                        MainForm.ListTimeLine.Items(MainForm.ListTimeLine.SelectedIndex).Text = MainForm.TextTimeLine.Text
                        MainForm.ListLyric.Items(MainForm.ListLyric.SelectedIndex).Text = MainForm.TextLyric.Text
                    End If
                Catch ex As Exception
                    OLog("编辑时发生错误:" & ex.Message)
                End Try
                ' The source is rebuilt from the lists even when the edit was rejected.
                Combination()
            End If
        End If
    End Sub

    Public Sub CheckValue(ByVal Value As String)
        Try
            ReturnStatus()
            Dim MyArr() As Char = Value.ToCharArray
            Dim i As Integer
            Dim CheckOK As Boolean = True
            ' Status 1 means outside brackets and 0 means inside an open "[".
            Dim Status As Integer = 1
            ' Scanning starts at the first "["; when there is none, IndexOf gives -1 and the scan
            ' starts at 0.
            Dim StartIndex As Integer = Math.Max(0, Value.IndexOf("["))
            Dim LeftIndex As Integer = 0
            For i = StartIndex To MyArr.Length - 1
                If MyArr(i) = "[" Then
                    ' A second "[" before a "]" reports the earlier "[" as unclosed and keeps the
                    ' scan inside. In "[00:01[ab]" the "[" at 6 flags index 0, and the "]" at 9
                    ' closes the bracket.
                    If Status = 0 Then
                        ChangeStatus(LeftIndex, 0)
                        CheckOK = False
                    Else
                        If Status = 1 Then
                            Status = 0
                            LeftIndex = i
                        End If
                    End If
                ElseIf MyArr(i) = "]" Then
                    If Status = 0 Then
                        Status = 1
                    Else
                        ' A "]" outside any bracket is reported at its own position.
                        ChangeStatus(i, 2)
                        CheckOK = False
                    End If
                End If
            Next i
            ' Each error rewrites the dock title, so the title shows the last error found; it goes
            ' back to the plain name only when none was found.
            If CheckOK Then
                MainForm.NDockingSource.Text = "源文件"
            End If
        Catch ex As Exception
            OLog("检查匹配时发生错误:" & ex.Message)
        End Try
    End Sub

    Public Sub ReturnStatus()
        Try
            ' Resets the whole panel to the default font and color, which clears error marks from
            ' an earlier check.
            MainForm.SourcePanel.Font = My.Settings.DefaultSourceFont
            MainForm.SourcePanel.ForeColor = My.Settings.DefaultSourceColor
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ChangeStatus(ByVal Index As Integer, ByVal Status As Integer)
        Try
            MainForm.SourcePanel.Select(Index, 1)
            MainForm.SourcePanel.SelectionFont = My.Settings.sErrorFont
            MainForm.SourcePanel.SelectionColor = My.Settings.sErrorColor
            Dim Line As Integer = 0
            Dim CharArray() As Char = MainForm.SourcePanel.Text.ToCharArray
            Dim j As Integer
            For j = 0 To Index
                If CharArray(j) = Chr(10) Then
                    Line += 1
                End If
            Next j
            Line += 1
            ' Status 0 reports a missing "]" and 2 an extra "]"; any other value marks the
            ' character but leaves the title as it is.
            If Status = 0 Then
                MainForm.NDockingSource.Text = "源文件" & " (Error:缺少" & Chr(34) & "]" & Chr(34) & "  行" & Line.ToString & ")"
            ElseIf Status = 2 Then
                MainForm.NDockingSource.Text = "源文件" & " (Error:多余的" & Chr(34) & "]" & Chr(34) & "  行" & Line.ToString & ")"
            End If
        Catch ex As Exception
            OLog("检查匹配更改时发生错误:" & ex.Message)
        End Try
    End Sub

    Public Sub CopyLrc(ByVal StartLine As Integer, ByVal EndLine As Integer, ByVal CopyStartLine As Integer, ByVal ignore As Boolean)
        Dim NewIndex As Integer
        Try
            Dim ReplaceLine As Integer
            ' The source bounds may be given in either order; they are swapped so the loop runs
            ' upward.
            If StartLine > EndLine Then
                ReplaceLine = EndLine
                EndLine = StartLine
                StartLine = ReplaceLine
            End If
            NewIndex = CopyStartLine
            Dim j As Integer
            For j = StartLine To EndLine
                ' Copying stops at the last row instead of adding rows.
                If NewIndex >= MainForm.ListLyric.Items.Count Then Exit For
                ' Rows are overwritten from the top down in place, so when the target starts
                ' inside the source range, later source rows are read after they have been
                ' changed. Copying rows 0 to 2 onto row 1 gives rows 1, 2 and 3 all the text of
                ' row 0.
                If Not ignore Then
                    MainForm.ListLyric.Items(NewIndex).Text = MainForm.ListLyric.Items(j).Text
                ElseIf ignore Then
                    ' In ignore mode only rows that are empty or hold a single space receive text.
                    If MainForm.ListLyric.Items(NewIndex).Text = "" Or MainForm.ListLyric.Items(NewIndex).Text = " " Then
                        MainForm.ListLyric.Items(NewIndex).Text = MainForm.ListLyric.Items(j).Text
                    End If
                End If
                NewIndex += 1
            Next
            ' The source text is rebuilt after the copy; if any copy step throws, it is not
            ' rebuilt.
            Combination()
            MainForm.ListLyric.Update()
        Catch ex As Exception
            OLog("复制歌词时发生错误:" & ex.Message)
        End Try
    End Sub
End Module
