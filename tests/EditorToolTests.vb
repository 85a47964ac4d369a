Imports uLrcEditor

<Collection("Editor")>
Public Class EditorToolTests
    Inherits EditorTestBase

    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    <Fact>
    Public Sub SearchReplaceAndCopyWorkOnTheChosenRange()
        Run(Sub()
                Open("[00:01.00]Love one", "[00:02.00]two", "[00:03.00]love three", "[00:04.00]four")
                ' Text on the clipboard prefills the search box.
                Clipboard.SetText("love")
                Click(Editor.MenuSearch)
                Dim search As FormSearch = uLrcEditor.My.MyProject.Forms.FormSearch
                Assert.Equal("love", search.NTextSearch.Text)
                Editor.ListTimeLine.SelectedIndex = 0
                search.NButtonSearch.PerformClick()
                ' Match case is on, so "Love one" does not match and the search lands on row 2.
                Assert.Equal(2, Editor.ListTimeLine.SelectedIndex)
                Messages.Clear()
                search.NButtonSearch.PerformClick()
                ' A second search finds nothing further and reports once that all items were
                ' searched.
                Assert.Equal({"已搜索完所有项！"}, Messages)
                search.NCheckMatch.Checked = False
                search.NTextInstead.Text = "like"
                search.NComboStart.Text = "00:02.00"
                search.NComboEnd.Text = "00:04.00"
                search.NButtonInstead.PerformClick()
                ' With case ignored, the replacement still touches only rows timed from 00:02.00
                ' to 00:04.00, so row 0's "Love" stays.
                Assert.Equal({"00:01.00|Love one", "00:02.00|two", "00:03.00|like three", "00:04.00|four"}, Rows)
                ' An empty search text replaces nothing and is no error.
                search.NTextSearch.Text = ""
                search.NButtonInstead.PerformClick()
                Assert.DoesNotContain("替换时发生错误", Editor.NTextLog.Text)
                Assert.Contains("[00:03.00]like three", Editor.SourcePanel.Text)
                search.NComboStart.SelectedIndex = 0
                search.NComboEnd.SelectedIndex = 1
                search.NComboCopyStart.SelectedIndex = 2
                search.NCheckignore.Checked = False
                search.NButtonCopy.PerformClick()
                ' Rows 0 and 1 are copied over rows 2 and 3. With ignore unchecked, rows that are
                ' not blank are overwritten too.
                Assert.Equal({"00:01.00|Love one", "00:02.00|two", "00:03.00|Love one", "00:04.00|two"}, Rows)
                search.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckingTheSourceNamesTheLineOfAMissingOrExtraBracket()
        Run(Sub()
                Editor.SourcePanel.Text = "[ti:x]" & vbLf & "[00:01.00one" & vbLf & "[00:02.00]two"
                Click(Editor.MenuFindError)
                Assert.Equal("源文件 (Error:缺少""]""  行2)", Editor.NDockingSource.Text)
                Editor.SourcePanel.Text = "[ti:x]" & vbLf & "[00:01.00]]one"
                Click(Editor.MenuFindError)
                Assert.Equal("源文件 (Error:多余的""]""  行2)", Editor.NDockingSource.Text)
                Editor.SourcePanel.Text = "[ti:x]" & vbLf & "[00:01.00]one"
                Click(Editor.MenuFindError)
                ' A source with no error puts back the plain tab title.
                Assert.Equal("源文件", Editor.NDockingSource.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearLogDeletesTheLogFiles()
        Dim logs As String = Path.Combine(Started.Folder, "Log")
        File.WriteAllText(Path.Combine(logs, "old.ulog"), "old")
        File.WriteAllText(Path.Combine(logs, "keep.txt"), "kept")
        Run(Sub()
                ' The count is taken inside Run, just before clearing, so it covers every .ulog
                ' file present at that moment.
                Dim count As Integer = Directory.GetFiles(logs, "*.ulog").Length
                Messages.Clear()
                Click(Editor.TextClearLog)
                Assert.Equal({"共清除了" & count & "个Log文件"}, Messages)
            End Sub)
        ' Only .ulog files are deleted; the .txt file is left.
        Assert.Equal({Path.Combine(logs, "keep.txt")}, Directory.GetFiles(logs))
    End Sub

    <Fact>
    Public Sub EncodingsRereadTheLyricAndReadTheReadyLines()
        Dim folder As String = NewFolder()
        Dim lyric As String = Path.Combine(folder, "wide.lrc")
        ' Encoding.Unicode writes UTF-16 little-endian with a byte order mark.
        File.WriteAllText(lyric, "[00:01.00]宽字符" & vbCrLf, Text.Encoding.Unicode)
        File.WriteAllText(Path.Combine(folder, "wide.txt"), "备选" & vbCrLf, Text.Encoding.Unicode)
        Run(Sub()
                ModuleFormSub.LrcOpen(lyric)
                ' OK is set as the reply to the prompt the encoding switch raises.
                Answer(DialogResult.OK)
                Click(Editor.EncodeUnicode)
                Assert.Equal({"00:01.00|宽字符"}, Rows)
                Assert.True(Editor.EncodeUnicode.Checked And Not Editor.EncodeDefault.Checked)
                Answer(DialogResult.OK)
                Click(Editor.EncodeDefault)
                Click(Editor.MenuRUnicode)
                Click(Editor.BarCleanReady)
                ' The ready lines are read from the UTF-16 text file with the Unicode reading
                ' option chosen above.
                IEport(False, Path.Combine(folder, "wide.txt"))
                Assert.Equal({"备选"}, Items(Editor.NListReady))
                Click(Editor.MenuRDefault)
                Assert.True(Editor.MenuRDefault.Checked And Not Editor.MenuRUnicode.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditShowsTheLyricInTheTextEditorAndRereadsItsChangedLine()
        Run(Sub() Open("[00:01.00]one", "[00:02.00]two"))
        ' A person changes the last line in the text editor and closes its window.
        Dim person As Threading.Tasks.Task = Threading.Tasks.Task.Run(
            Sub()
                ' A window whose title starts with "song.lrc " is waited for.
                Dim window As String = WaitForWindow("^song\.lrc ")
                Xdotool("windowfocus --sync " & window)
                ' The caret goes to the very end, and one character is removed before " again" is
                ' typed, leaving the last line as "two again".
                Xdotool("key ctrl+End BackSpace")
                Xdotool("type "" again""")
                CloseWindow(window)
            End Sub)
        Run(Sub()
                ' The rows checked right after the click already hold the change, so Edit returns
                ' only once the window has closed and the file has been reread.
                Click(Editor.BarEdit)
                Assert.True(Editor.Visible)
                Assert.Equal({"00:01.00|one", "00:02.00|two again"}, Rows)
            End Sub)
        ' Wait rethrows any failure from the helper task, so a failed keystroke step fails this
        ' test.
        person.Wait()
        ' Without the text editor, and no system one to copy here, the editor says so and stays.
        Dim textEditor As String = Path.Combine(Started.Folder, "Plugin", "Editor.exe")
        File.Move(textEditor, textEditor & ".away")
        Try
            Run(Sub()
                    Messages.Clear()
                    Click(Editor.BarEdit)
                    Assert.True(Editor.Visible)
                    ' Without the text editor, exactly one message is shown and the editor stays
                    ' visible.
                    Assert.Single(Messages)
                End Sub)
        Finally
            File.Move(textEditor & ".away", textEditor)
        End Try
    End Sub

    <Fact>
    Public Sub AProcessIsFoundAndEndedByItsFileName()
        Dim updater As String = Path.Combine(NewFolder(), "Uleupdata")
        ' The copied program's name has no ".exe", yet the search below by "Uleupdata.exe" must
        ' find it.
        File.Copy("/bin/sleep", updater)
        ' Execute permission is set on the copy before it is started.
        Dim running As Process = Process.Start(New ProcessStartInfo("/bin/chmod", "+x " & updater) With {.UseShellExecute = False})
        running.WaitForExit()
        running = Process.Start(New ProcessStartInfo(updater, "30") With {.UseShellExecute = False})
        Assert.True(CBool(SeekProcess("Uleupdata.exe")))
        EndProcess("Uleupdata.exe")
        ' Ending the process by file name makes it exit within 5000 ms.
        Assert.True(running.WaitForExit(5000))
        Assert.False(CBool(SeekProcess("Uleupdata.exe")))
    End Sub

    <Fact>
    Public Sub TimesAreCheckedParsedAndFormatted()
        Assert.Equal("OK", CheckTime("01:23.45"))
        ' A single-digit minute fails the check, so two digits are required.
        Assert.Equal("False", CheckTime("1:23.45"))
        Assert.Equal("00:00.00", ReLrcTime(0))
        ' 123.5 s is 2 minutes 3.5 seconds. Only the leading digits are pinned.
        Assert.StartsWith("02:03.4", CStr(ReLrcTime(123.5)))
        Assert.Equal("OK", CheckTime(ReLrcTime(65)))
        Assert.Equal(83045, TimeStringToInt("01:23.45"))
        ' Text that cannot be parsed gives 0.
        Assert.Equal(0, TimeStringToInt("bad"))
    End Sub
End Class
