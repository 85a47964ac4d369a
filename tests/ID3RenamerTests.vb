Imports ID3Renamer

Public Class ID3RenamerTests

    ''' <summary>
    ''' This is the default instance, so every Run call in these tests works on the same MainForm.
    ''' </summary>
    Private Shared Function Form() As ID3Renamer.MainForm
        Return ID3Renamer.My.MyProject.Forms.MainForm
    End Function

    ''' <summary>An .mp3 of some silent bytes and an ID3v1 tag with the given fields.</summary>
    Friend Shared Sub WriteMp3(ByVal file As String, ByVal title As String, ByVal artist As String, ByVal album As String, ByVal year As String)
        ' The 200 zero bytes stand before the tag, so the tag fills the last 128 bytes: "TAG" (3),
        ' title, artist and album (30 each), year (4), comment (30) and genre (1).
        Dim data As New List(Of Byte)(New Byte(199) {})
        data.AddRange(Text.Encoding.ASCII.GetBytes("TAG"))
        For Each field As KeyValuePair(Of String, Integer) In {New KeyValuePair(Of String, Integer)(title, 30), New KeyValuePair(Of String, Integer)(artist, 30),
                                                               New KeyValuePair(Of String, Integer)(album, 30), New KeyValuePair(Of String, Integer)(year, 4),
                                                               New KeyValuePair(Of String, Integer)("", 30)}
            ' Each field is zero-padded to its fixed width; a value longer than that width makes
            ' CopyTo throw.
            Dim bytes(field.Value - 1) As Byte
            Text.Encoding.ASCII.GetBytes(field.Key).CopyTo(bytes, 0)
            data.AddRange(bytes)
        Next
        ' The final byte is the genre, left at 0.
        data.Add(0)
        System.IO.File.WriteAllBytes(file, data.ToArray)
    End Sub

    <Fact>
    Public Sub RenameNamesEveryMp3FromItsTagByTheExpandedPattern()
        Dim folder As String = NewFolder()
        WriteMp3(Path.Combine(folder, "track01.mp3"), "Song", "Singer", "Album", "2008")
        ' The upper-case name checks that ".MP3" is matched too; the ':' and '?' in the title are
        ' expected to be dropped, giving "Other Song".
        WriteMp3(Path.Combine(folder, "TRACK02.MP3"), "Other: Song?", "Band", "Album", "2009")
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "kept")
        ' Neither a file without a tag nor one too short to hold one stops the batch or loses its name.
        File.WriteAllBytes(Path.Combine(folder, "a-untagged.mp3"), New Byte(299) {})
        File.WriteAllBytes(Path.Combine(folder, "b-short.mp3"), New Byte(9) {})
        Run(Sub()
                Form.Show()
                Form.NTextFolder.Text = folder
                Form.NTextName.Text = "|ar| - |t| (|y|)"
                ' The short codes are expected to be expanded in the box as soon as they are
                ' typed, before any rename.
                Assert.Equal("|Artist| - |Title| (|Year|)", Form.NTextName.Text)
                Form.NButtonRename.PerformClick()
                Assert.Contains("被重命名为", Form.NTextLog.Text)
                Assert.Contains("没有ID3v1标签", Form.NTextLog.Text)
            End Sub)
        ' The ordinal sort puts upper-case names first ('B' and 'S' come before 'a'), so the
        ' renamed files lead; the untagged, short and text files keep their names.
        Assert.Equal({"Band - Other Song (2009).mp3", "Singer - Song (2008).mp3", "a-untagged.mp3", "b-short.mp3", "notes.txt"},
                     Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray)
    End Sub

    <Fact>
    Public Sub AMissingFolderTurnsTheLabelRedAndBrowsingPicksOne()
        Dim folder As String = NewFolder()
        Run(Sub()
                Form.Show()
                Form.NTextFolder.Text = Path.Combine(folder, "missing")
                Assert.Equal("文件夹不存在", Form.LabelFolder.Text)
                Assert.Equal(Drawing.Color.Red, Form.LabelFolder.ForeColor)
                Form.FolderBrowser.SelectedPath = folder
                ' The answer is queued before the click because the browser blocks inside
                ' PerformClick, and Ui's timer answers it there.
                Answer(DialogResult.OK)
                Form.NButtonBrowse.PerformClick()
                Assert.Equal(folder, Form.NTextFolder.Text)
                Assert.Equal(Drawing.Color.Black, Form.LabelFolder.ForeColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub TagReadingAndNameCleaning()
        Dim folder As String = NewFolder()
        Dim untagged As String = Path.Combine(folder, "plain.mp3")
        File.WriteAllBytes(untagged, New Byte(299) {})
        ' A file with no tag gives Nothing for every field.
        Assert.All(ModFunction.ID3v1Loader(untagged), Sub(field) Assert.Null(field))
        Dim tiny As String = Path.Combine(folder, "tiny.mp3")
        File.WriteAllBytes(tiny, New Byte(9) {})
        ' A file too short for a tag gives "Error" in its first field.
        Assert.Equal("Error", ModFunction.ID3v1Loader(tiny)(0))
        ' A file another program holds open for reading is still read.
        Dim tagged As String = Path.Combine(folder, "held.mp3")
        WriteMp3(tagged, "Held", "", "", "")
        Using held As New FileStream(tagged, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The held stream only allows other readers, so the loader has to open the file for
            ' reading with sharing that permits this.
            Assert.Equal("Held", ModFunction.ID3v1Loader(tagged)(0))
        End Using
        ' Quote, backslash, colon, angle brackets, pipe, question mark, star and slash are removed
        ' and the space is kept: a, b, space, c gives "ab c".
        Assert.Equal("ab c", ModFunction.RipName("a""\:<b> |?*/c"))
        ' Renaming a file that does not exist has to give back a failure message rather than
        ' throw.
        Assert.Contains("重命名失败", CStr(ModFunction.TryRename(Path.Combine(folder, "none.mp3"), "x.mp3")))
    End Sub
End Class
