Imports LrcTool

Public Class LrcToolTests

    ''' <summary>
    ''' This is the default instance, shared by every test in the class.
    ''' </summary>
    Private Shared Function Form() As LrcTool.MainForm
        Return LrcTool.My.MyProject.Forms.MainForm
    End Function

    <Fact>
    Public Sub AdjustShiftsTimesFromTheBeginLineAndSaveAsWritesThem()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "song.lrc")
        File.WriteAllLines(source, {"[ti:Song]", "[00:01.00]one", "[00:02.50]two", "[01:59.90]three"})
        Run(Sub()
                Form.Show()
                Form.TextLrcFile.Text = source
                Assert.Equal("", Form.LabelFile.Text)
                ' Begin counts stamped lines from zero, so with 1 the line "one" is kept and the
                ' shift starts at "two".
                Form.TextBegin.Text = "1"
                Form.TextTASEC.Text = "1"
                ' One second and 20 hundredths later: 02.50 becomes 03.70, and 01:59.90 carries
                ' into the minutes as 02:01.10.
                Form.TextTAMMS.Text = "20"
                Form.RadioLate.Checked = True
                Form.ButtonStart.PerformClick()
                ' The name has no extension, and the asserts expect it saved as late.lrc.
                Choose(Form.SaveAs, Path.Combine(folder, "late"))
                Form.ButtonSaveAs.PerformClick()
            End Sub)
        ' Every output has the four tags, empty ones as "[ar:]" and so on, plus "[offset:500]"
        ' when the source has no offset.
        Assert.Equal({"[ti:Song]", "[ar:]", "[al:]", "[by:]", "[offset:500]", "[00:01.00]one", "[00:03.70]two", "[02:01.10]three"},
                     File.ReadAllLines(Path.Combine(folder, "late.lrc")))
    End Sub

    <Fact>
    Public Sub ADroppedFileIsShiftedEarlierNotBelowZeroAndSavedBack()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "song.LRC")
        ' The file's own offset and media line are expected to come back unchanged.
        File.WriteAllLines(source, {"[ti:Drop]", "[ar:Singer]", "[offset:300]", "[00:00.50]one", "[00:10.00]two", "[MediaFile]=" & source})
        Dim plain As String = Path.Combine(folder, "plain.lrc")
        File.WriteAllLines(plain, {"[00:01.00]x"})
        Run(Sub()
                Form.Show()
                Form.TextLrcFile.Text = Path.Combine(folder, "missing.lrc")
                Assert.Equal("目标文件不存在！", Form.LabelFile.Text)
                DropFile(Form.TextLrcFile, source)
                Assert.Equal(source, Form.TextLrcFile.Text)
                ' An empty Begin shifts every line, and an empty hundredths box counts as 0. One
                ' second earlier clamps 00.50 to 00.00 and turns 10.00 into 09.00.
                Form.TextBegin.Text = ""
                Form.TextTASEC.Text = "1"
                Form.TextTAMMS.Text = ""
                Form.RadioEarly.Checked = True
                Form.ButtonStart.PerformClick()
                Assert.Equal("调整完成", Form.LabelNotice.Text)
                Form.ButtonSave.PerformClick()
                Assert.Equal("已存储到源文件", Form.LabelNotice.Text)
                ' The next file has no tags or media line of its own.
                Form.TextLrcFile.Text = plain
                ' plain.lrc is expected back with default tags and no media line, so nothing from
                ' the previous file may carry over.
                Form.ButtonStart.PerformClick()
                Form.ButtonSave.PerformClick()
            End Sub)
        Assert.Equal({"[ti:Drop]", "[ar:Singer]", "[al:]", "[by:]", "[offset:300]", "[00:00.00]one", "[00:09.00]two", "[MediaFile]=" & source}, File.ReadAllLines(source))
        Assert.Equal({"[ti:]", "[ar:]", "[al:]", "[by:]", "[offset:500]", "[00:00.00]x"}, File.ReadAllLines(plain))
    End Sub

    <Fact>
    Public Sub ABeginLinePastTheEndABadFileOrSavePathIsReportedAndNotCalledDone()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "song.lrc")
        File.WriteAllLines(source, {"[00:01.00]one", "[00:02.00]two"})
        Run(Sub()
                Form.Show()
                Form.TextLrcFile.Text = source
                Form.TextTAMMS.Text = ""
                Form.TextTASEC.Text = "1"
                ' With only two stamped lines, a Begin of 2 is past the end, and the notice must
                ' say the adjustment failed rather than report it done.
                Form.TextBegin.Text = "2"
                Form.ButtonStart.PerformClick()
                Assert.StartsWith("调整失败", Form.LabelNotice.Text)
                ' A path inside a folder that does not exist makes the save fail.
                Form.TextLrcFile.Text = Path.Combine(folder, "missing", "song.lrc")
                Form.ButtonSave.PerformClick()
                Assert.StartsWith("存储失败", Form.LabelNotice.Text)
                ' A line with no time stamp makes reading fail before any adjustment.
                File.WriteAllLines(source, {"[00:01.00]one", "bad", "[00:02.00]two"})
                Form.TextLrcFile.Text = source
                Form.TextBegin.Text = "0"
                Form.ButtonStart.PerformClick()
                Assert.StartsWith("读取失败", Form.LabelNotice.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub BrowsingPicksTheFile()
        Dim source As String = Path.Combine(NewFolder(), "picked.lrc")
        File.WriteAllText(source, "[00:01.00]one")
        Run(Sub()
                Form.Show()
                Choose(Form.OpenLrc, source)
                Form.ButtonBrowse.PerformClick()
                Assert.Equal(source, Form.TextLrcFile.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TimesParseAndFormatInHundredths()
        ' The time is read as minutes, seconds and hundredths: 1*6000 + 2*100 + 3 = 6203. "1:2"
        ' lacks the two-digit form and gives 0.
        Assert.Equal(6203, ModOuter.TimeToInt("01:02.03"))
        Assert.Equal(0, ModOuter.TimeToInt("1:2"))
        Assert.Equal("01:02.03", ModOuter.TimeToString(6203))
        ' 600000 hundredths are 100 minutes, and the minutes widen to three digits instead of
        ' wrapping.
        Assert.Equal("100:00.00", ModOuter.TimeToString(600000))
    End Sub
End Class
