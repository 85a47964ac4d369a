Imports System.Collections.Specialized
Imports LrcConverter

Public Class LrcConverterTests

    ''' <summary>
    ''' This is the default instance, shared by every test in the class.
    ''' </summary>
    Private Shared Function Form() As LrcConverter.FormMain
        Return LrcConverter.My.MyProject.Forms.FormMain
    End Function

    ''' <summary>
    ''' Two tags, two stamped lines and a blank line between them; the expected outputs list the
    ''' tags under fixed headings and drop both the stamps and the blank.
    ''' </summary>
    Private Const Lyric As String = "[ti:Song]" & vbCrLf & "[ar:Singer]" & vbCrLf & "[00:01.00]one" & vbCrLf & vbCrLf & "[00:02.00]two" & vbCrLf

    <Fact>
    Public Sub ConvertFilesTakesTheLrcFilesOfTheClipboardAsked()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.lrc"), Lyric)
        ' Lyric is 56 bytes as written here, so big.lrc is 256; only big.lrc is expected to pass
        ' the limit of 100 set below.
        File.WriteAllText(Path.Combine(folder, "big.lrc"), Lyric & New String("x"c, 200))
        File.WriteAllText(Path.Combine(folder, "skip.lrc"), Lyric)
        File.WriteAllText(Path.Combine(folder, "note.txt"), "not a lyric")
        ' No extension; no tags, three fraction digits and two stamps; a target that cannot be written.
        File.WriteAllText(Path.Combine(folder, "README"), "")
        File.WriteAllText(Path.Combine(folder, "notag.lrc"), "[00:01.234]one" & vbCrLf & "[00:02.00][00:30.00]two")
        File.WriteAllText(Path.Combine(folder, "locked.lrc"), Lyric)
        ' A folder named locked.txt stands where locked.lrc's output would be written, so that
        ' conversion fails.
        Directory.CreateDirectory(Path.Combine(folder, "locked.txt"))
        Run(Sub()
                Form.Show()
                Dim files As New StringCollection
                ' The drop list's order sets the order of the prompts. README and note.txt get no
                ' prompt, and neither does big.lrc, which is refused for its size.
                For Each name As String In {"a.lrc", "README", "notag.lrc", "locked.lrc", "big.lrc", "skip.lrc", "note.txt"}
                    files.Add(Path.Combine(folder, name))
                Next
                Clipboard.SetFileDropList(files)
                ' An empty target puts each output next to its source, which is where the asserts
                ' and the log are read from.
                Form.TextTargetPath.Text = ""
                Form.TextFileVolume.Text = "100"
                ' CheckTip makes each file ask before it is converted.
                Form.CheckTip.Checked = True
                Messages.Clear()
                ' Answers are used in prompt order: Yes for a, notag and locked, No for skip, then
                ' Yes for the final log prompt.
                For Each reply As DialogResult In {DialogResult.Yes, DialogResult.Yes, DialogResult.Yes, DialogResult.No, DialogResult.Yes}
                    Answer(reply)
                Next
                Form.ButtonMonFile.PerformClick()
                ' Messages holds the text of every box answered, so this also proves the skipped
                ' files raised no prompt.
                Assert.Equal({"是否转换a.lrc", "是否转换notag.lrc", "是否转换locked.lrc", "是否转换skip.lrc", "转换已全部完成,是否生成记录？"}, Messages)
            End Sub)
        Assert.Equal("歌曲:Song" & vbCrLf & "艺术家:Singer" & vbCrLf & "专辑:" & vbCrLf & "By:" & vbCrLf & "one" & vbCrLf & "two" & vbCrLf,
                     File.ReadAllText(Path.Combine(folder, "a.txt")))
        ' Missing tags still give their headings, and both the three-digit fraction and the
        ' doubled stamp are stripped.
        Assert.Equal("歌曲:" & vbCrLf & "艺术家:" & vbCrLf & "专辑:" & vbCrLf & "By:" & vbCrLf & "one" & vbCrLf & "two" & vbCrLf,
                     File.ReadAllText(Path.Combine(folder, "notag.txt")))
        Assert.False(File.Exists(Path.Combine(folder, "skip.txt")))
        Dim log As String() = File.ReadAllLines(Path.Combine(folder, "LrcConvert.Log.TXT"))
        Assert.StartsWith("locked.lrc转换失败:", log(2))
        ' The failure line holds exception text that can vary, so only its start is checked and
        ' index 2 is left out here. The remaining lines keep the order of the drop list.
        Assert.Equal({"a.lrc转换成功", "notag.lrc转换成功", "big.lrc大小超过限制", "skip.lrc转换被用户取消"}, log.Where(Function(line, i) i <> 2))
    End Sub

    <Fact>
    Public Sub ConvertFolderWritesEveryLrcIntoTheTargetPath()
        Dim folder As String = NewFolder()
        Dim target As String = NewFolder()
        ' The three extra blank lines before a later stamped line are expected to vanish, so the
        ' file still ends with "one" and "two".
        File.WriteAllText(Path.Combine(folder, "a.lrc"), Lyric & vbCrLf & vbCrLf & vbCrLf & "[00:09.00]after three blanks")
        File.WriteAllText(Path.Combine(folder, "b.lrc"), "[ti:B]" & vbCrLf & "short" & vbCrLf)
        ' The upper-case ".LRC" is still converted, and the output takes the name "C.txt".
        File.WriteAllText(Path.Combine(folder, "C.LRC"), "[00:01.00]c")
        File.WriteAllText(Path.Combine(folder, "noext"), "")
        File.WriteAllText(Path.Combine(folder, "d.lrc"), "[00:01.00]d")
        ' A folder named d.txt blocks d.lrc's output; in folder mode the failure is shown in a
        ' message box.
        Directory.CreateDirectory(Path.Combine(target, "d.txt"))
        Run(Sub()
                Form.Show()
                Form.TextConvertFolder.Text = folder
                Form.TextTargetPath.Text = target
                Messages.Clear()
                Form.ButtonMonText.PerformClick()
                ' Assert.Single also proves that no other box opened, so noext was ignored and the
                ' other files converted without a message.
                Assert.StartsWith("d.lrc转换失败:", Assert.Single(Messages))
            End Sub)
        Assert.EndsWith("one" & vbCrLf & "two" & vbCrLf, File.ReadAllText(Path.Combine(target, "a.txt")))
        Assert.Equal("歌曲:B" & vbCrLf & "艺术家:" & vbCrLf & "专辑:" & vbCrLf & "By:" & vbCrLf & "short" & vbCrLf, File.ReadAllText(Path.Combine(target, "b.txt")))
        Assert.EndsWith("c" & vbCrLf, File.ReadAllText(Path.Combine(target, "C.txt")))
    End Sub

    <Fact>
    Public Sub ConvertTextStripsTagsAndStampsOnTheClipboard()
        Run(Sub()
                Form.Show()
                ' Three tags on one line, including offset, and a three-digit fraction on the last
                ' line.
                Clipboard.SetText("[ar:Singer][ti:Song][offset:500]" & vbCrLf & "[00:01.00]one" & vbCrLf & "[00:02.500]two")
                Form.ButtonConvertText.PerformClick()
                ' The tag line is expected to become an empty line, the stamps are removed, and no
                ' line end is added after "two".
                Assert.Equal(vbCrLf & "one" & vbCrLf & "two", Clipboard.GetText)
            End Sub)
    End Sub

    <Fact>
    Public Sub BrowsingAndDroppingAFolderSetThePaths()
        Dim folder As String = NewFolder()
        Run(Sub()
                Form.Show()
                Form.FolderBrowser.SelectedPath = folder
                ' Each folder dialog needs its own queued answer, so OK is queued again before the
                ' second browse.
                Answer(DialogResult.OK)
                Form.ButtonConvertFolder.PerformClick()
                Assert.Equal(folder, Form.TextConvertFolder.Text)
                Answer(DialogResult.OK)
                Form.ButtonFolder.PerformClick()
                Assert.Equal(folder, Form.TextTargetPath.Text)
                ' The box is cleared so that the drop alone has to fill it.
                Form.TextTargetPath.Text = ""
                DropFile(Form.TextTargetPath, folder)
                Assert.Equal(folder, Form.TextTargetPath.Text)
            End Sub)
    End Sub
End Class
