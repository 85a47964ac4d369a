''' <summary>
''' Keeps the time and lyric lists in time order after a row's time is edited, and converts
''' "mm:ss.xx" time strings to numbers for that comparison. ItemLocating takes the selected row out
''' of both lists and out of the SourcePanel text, finds where it belongs by time, and puts it back
''' in all three places. It uses TimeStringToInt to compare times.
''' </summary>
Module ModBigFormSub
    Public Sub ItemLocating()
        Try
            ' The document is marked changed before any check, so even an empty selection sets the
            ' flag.
            IsChanged = True
            Dim ListIndex As Integer = MainForm.ListTimeLine.SelectedIndex
            If ListIndex < 0 Then Exit Sub
            Dim LrcString As String = MainForm.ListTimeLine.Items(ListIndex).Text
            Dim LyricString As String = MainForm.ListLyric.Items(ListIndex).Text
            ' This start value is above anything TimeStringToInt can return, so a row whose
            ' difference stays at it matched nothing.
            Dim TimeMin As Integer = 72000000
            Dim OldTime As Integer = TimeStringToInt(LrcString)
            Dim AList As Integer = ListIndex
            Dim InString As String = "[" & LrcString & "]" & LyricString
            MainForm.ListTimeLine.Items.RemoveAt(ListIndex)
            MainForm.ListLyric.Items.RemoveAt(ListIndex)
            ' Replace removes every copy of the "[time]lyric" text, not only the first.
            MainForm.SourcePanel.Text = MainForm.SourcePanel.Text.Replace(InString, "")
            InString = InString & vbCrLf
            Dim i As Integer
            For i = 0 To MainForm.ListLyric.Items.Count - 1
                Dim Difference As Integer = TimeStringToInt(MainForm.ListTimeLine.Items(i).Text) - OldTime
                ' The row goes before the first row whose time is equal to or later than its own.
                ' Example: after taking 00:20.00 out of 00:10.00, 00:30.00, the differences are
                ' -10000 and 10000, so the row goes in at index 1.
                If Difference >= 0 And Difference < TimeMin Then
                    TimeMin = Difference
                    AList = i
                End If
            Next
            If TimeMin < 72000000 Then
                MainForm.ListTimeLine.Items.Insert(AList, LrcString)
                MainForm.ListLyric.Items.Insert(AList, LyricString)
                MainForm.ListLyric.SelectedIndex = AList
                ' After the insert, index AList + 1 holds the row that was at AList before, so the
                ' source text is put in front of that row's line.
                Dim SplitIns As Integer = MainForm.SourcePanel.Text.IndexOf("[" & MainForm.ListTimeLine.Items(AList + 1).Text & "]" & MainForm.ListLyric.Items(AList + 1).Text)
                ' A row not found as such in the source, as one of a line with several time tags,
                ' has the source rebuilt from the lists instead.
                If SplitIns < 0 Then Combination() Else MainForm.SourcePanel.Text = MainForm.SourcePanel.Text.Insert(SplitIns, InString)
            Else
                ' No later row was found, so the row goes to the end of both lists and of the
                ' source text.
                MainForm.ListTimeLine.Items.Add(LrcString)
                MainForm.ListLyric.Items.Add(LyricString)
                MainForm.ListLyric.SelectedIndex = MainForm.ListLyric.Items.Count - 1
                MainForm.SourcePanel.Text &= InString
            End If
        Catch ex As Exception
            OLog("定位时发生错误:" & ex.Message)
        End Try
    End Sub
    Public Function TimeStringToInt(ByVal TimeString As String) As Integer
        Dim RInt = 0
        Try
            If CheckTime(TimeString) = "OK" Then
                ' Reads fixed positions, so only the two-digit "mm:ss.xx" layout converts:
                ' "01:23.45" gives 45 + 23 * 1000 + 1 * 60000 = 83045.
                Dim minInt As Integer = CType(TimeString.Substring(0, 2), Integer)
                Dim SecondInt As Integer = CType(TimeString.Substring(3, 2), Integer)
                Dim TickInt As Integer = CType(TimeString.Substring(6, 2), Integer)
                RInt = TickInt + SecondInt * 1000 + minInt * 60000
            End If
        Catch ex As Exception
            OLog("时间字符转换数字时发生错误:" & ex.Message)
            ' A failed check or an error while converting both give 0.
            Return RInt
        End Try
        Return RInt
    End Function
End Module
