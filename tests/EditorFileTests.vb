Imports uLrcEditor

''' <summary>
''' Drives the editor's file commands through its menus and tool bar: new and template, open and the
''' recent list, save, saving the source panel, import, paste, export, dropped files, and a missing
''' or unreadable lyric. Every test shares the one form that EditorFixture started, so the lists,
''' the recent files and LrcEditor.INI carry over from test to test, and xUnit runs the tests of
''' this collection one at a time. Each test writes its input files into fresh folders first, then
''' acts on the form inside Run.
''' </summary>
<Collection("Editor")>
Public Class EditorFileTests
    Inherits EditorTestBase

    ''' <summary>
    ''' xUnit passes in the collection's shared fixture, which the base keeps as Started for its
    ''' Folder.
    ''' </summary>
    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    <Fact>
    Public Sub NewClearsTheListsAndATemplateKeepsOnlyItsTimes()
        Dim template As String = Path.Combine(NewFolder(), "template.lrc")
        File.WriteAllLines(template, {"[ti:T]", "[00:01.00]one", "[00:02.00]two"})
        Run(Sub()
                Open("[00:05.00]old")
                Click(Editor.sMenuNew)
                ' New leaves only the one starter row, whatever lyric was open before.
                Assert.Equal({"00:00:00|Created by UltraLrcEditor"}, Rows)
                Choose(Editor.OpenLrcTemplet, template)
                Click(Editor.sMenuNewAs)
                ' Building from the template keeps its two stamps with a single-space lyric after
                ' the starter row, and drops its [ti:T] tag, so the title box stays empty.
                Assert.Equal({"00:00:00|Created by UltraLrcEditor", "00:01.00| ", "00:02.00| "}, Rows)
                Assert.Equal("", Editor.TextTi.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsTagsStampsAndBlankLinesAndRemembersTheFile()
        Dim folder As String = NewFolder()
        Dim first As String = Path.Combine(folder, "first.lrc")
        Dim second As String = Path.Combine(folder, "second.lrc")
        ' The third stamp comes after three blank lines and, as the next assertion shows, is not
        ' read, while the two blanks before two do not stop reading.
        File.WriteAllLines(first, {"[ti:First]", "[ar:Singer]", "[offset:300]", "[00:01.00]one", "", "", "[00:02.00]two", "", "", "", "[00:03.00]after three blanks"})
        File.WriteAllLines(second, {"[00:09.00]nine"})
        Run(Sub()
                Choose(Editor.OpenLrc, first)
                Click(Editor.MenuOpen)
                Assert.Equal({"00:01.00|one", "00:02.00|two"}, Rows)
                Assert.Equal("First", Editor.TextTi.Text)
                ' The open rewrites LrcEditor.INI to hold only this file's name, in the same form
                ' the fixture wrote at start.
                Assert.Equal("[LrcFileName]=" & first, File.ReadAllText(Path.Combine(Started.Folder, "LrcEditor.INI")).Trim)
                Choose(Editor.OpenLrc, second)
                Click(Editor.BarOpen)
                Assert.Equal("", Editor.TextTi.Text)
                ' Recent entries run newest first: second and then first, both in the menu and in
                ' LateFile.uli.
                Assert.Equal(second, Editor.nMenuLate1.Properties.Text)
                Assert.Equal(first, Editor.nMenuLate2.Properties.Text)
                Assert.True(Editor.MenuLatest.Properties.Visible)
                Assert.Equal({second, first}, File.ReadAllLines(Path.Combine(Started.Folder, "LateFile.uli")).Take(2))
                ' Opening a recent entry moves it back to the top of the list.
                Click(Editor.nMenuLate2)
                Assert.Equal({"00:01.00|one", "00:02.00|two"}, Rows)
                Assert.Equal(first, Editor.nMenuLate1.Properties.Text)
                ' Edits kept unsaved through a cancelled open stay marked as changed.
                IsChanged = True
                Answer(DialogResult.No)
                Click(Editor.MenuOpen)
                Assert.True(IsChanged)
                ' This is reset so that later steps on the shared form do not start from a changed
                ' lyric.
                IsChanged = False
                ' A new lyric whose first save is cancelled leaves the list as it was.
                Click(Editor.sMenuNew)
                Click(Editor.MenuSave)
                ' The order is still first, then second, as the reopen from nMenuLate2 left it.
                Assert.Equal({first, second}, File.ReadAllLines(Path.Combine(Started.Folder, "LateFile.uli")).Take(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheLayoutAndANewFileAsksForAName()
        Run(Sub()
                Dim file As String = Open("[ti:Song]", "[ar:]", "[offset:250]", "[00:01.00]one")
                Editor.TextAl.Text = "Album"
                Messages.Clear()
                Click(Editor.MenuSave)
                Assert.Equal({"保存成功！"}, Messages)
                ' The saved file is written from the form's fields in a fixed order: ti, ar, al,
                ' by, offset, then the stamps. The empty artist and the by tag are filled in, and
                ' the album typed into TextAl appears even though the file had none.
                Assert.Equal({"[ti:Song]", "[ar:Dalvivik]", "[al:Album]", "[by:VelleVik LrcEditor]", "[offset:250]", "[00:01.00]one"}, IO.File.ReadAllLines(file))
                Click(Editor.sMenuNew)
                Dim named As String = Path.Combine(NewFolder(), "new")
                ' The name is given without an extension. The save adds .lrc, and a new lyric is
                ' written with an offset of 500.
                Choose(Editor.SaveLrc, named)
                Click(Editor.BarSave)
                Assert.Equal("[00:00:00]Created by UltraLrcEditor", IO.File.ReadAllLines(named & ".lrc").Last)
                Assert.Contains("[offset:500]", IO.File.ReadAllLines(named & ".lrc"))
                Dim other As String = Path.Combine(NewFolder(), "other.lrc")
                Choose(Editor.SaveLrc, other)
                ' Save As writes to the newly chosen path even though the lyric already has a
                ' file.
                Click(Editor.MenuSaveAs)
                Assert.True(IO.File.Exists(other))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveSourceWritesThePanelAndReloadsTheLists()
        Run(Sub()
                Dim file As String = Open("[00:01.00]one")
                Editor.SourcePanel.Text = "[ti:Typed]" & vbCrLf & "[00:04.00]typed in the source"
                Click(Editor.MenuSaveSource)
                ' The panel's text is written unchanged, line break included, and the lists are
                ' then read back from the file.
                Assert.Equal("[ti:Typed]" & vbCrLf & "[00:04.00]typed in the source", IO.File.ReadAllText(file))
                Assert.Equal({"00:04.00|typed in the source"}, Rows)
                ' The file is changed outside the editor, and refresh rereads it from disk.
                IO.File.WriteAllText(file, "[00:07.00]changed outside")
                Click(Editor.BarRefresh)
                Assert.Equal({"00:07.00|changed outside"}, Rows)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportPasteAndExportMoveLinesInAndOut()
        Dim folder As String = NewFolder()
        File.WriteAllLines(Path.Combine(folder, "plain.txt"), {"first line", "second line", "", "after the blank"})
        File.WriteAllLines(Path.Combine(folder, "timed.lrc"), {"[ti:X]", "[00:01.00]sung", "not timed"})
        Run(Sub()
                ' The ready list is emptied first, because the shared form may still hold lines
                ' from earlier tests.
                Click(Editor.BarCleanReady)
                Choose(Editor.OpenLrc, Path.Combine(folder, "plain.txt"))
                Click(Editor.MenuImport)
                Choose(Editor.OpenLrc, Path.Combine(folder, "timed.lrc"))
                Click(Editor.MenuImport)
                ' The plain import stops at the blank line, so "after the blank" is lost. The
                ' lyric import keeps only the stamped text "sung", without its stamp.
                Assert.Equal({"first line", "second line", "sung"}, Items(Editor.NListReady))
                Clipboard.SetText("pasted" & vbCrLf & "twice")
                PressKey(Editor.NListReady, Keys.Control Or Keys.V)
                Assert.Same(Editor.MenuReady, Editor.NListReady.ContextMenuStrip)
                Editor.MenuImportCopy.PerformClick()
                ' Both Ctrl+V and the context menu's import add the two clipboard lines, so the
                ' pair appears twice.
                Assert.Equal({"first line", "second line", "sung", "pasted", "twice", "pasted", "twice"}, Items(Editor.NListReady))
                Open("[00:01.00]one", "[00:02.00]two")
                Dim exported As String = Path.Combine(folder, "out.txt")
                Choose(Editor.SaveLrc, exported)
                Click(Editor.MenuExport)
                ' Export writes each row's lyric text without its stamp.
                Assert.Equal({"one", "two"}, IO.File.ReadAllLines(exported))
            End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFilesOpenImportOrBecomeATemplate()
        Dim folder As String = NewFolder()
        Dim lyric As String = Path.Combine(folder, "dropped.lrc")
        File.WriteAllLines(lyric, {"[00:03.00]three"})
        File.WriteAllLines(Path.Combine(folder, "ready.txt"), {"ready line"})
        Run(Sub()
                ' Where a file is dropped decides what happens to it. On the source panel it
                ' opens. On the time line it becomes a template, so its stamp follows the starter
                ' row with a blank lyric. On the ready list its lines are imported.
                DropFile(Editor.SourcePanel, lyric)
                Assert.Equal({"00:03.00|three"}, Rows)
                DropFile(Editor.ListTimeLine, lyric)
                Assert.Equal({"00:00:00|Created by UltraLrcEditor", "00:03.00| "}, Rows)
                Click(Editor.BarCleanReady)
                DropFile(Editor.NListReady, Path.Combine(folder, "ready.txt"))
                Assert.Equal({"ready line"}, Items(Editor.NListReady))
            End Sub)
    End Sub

    <Fact>
    Public Sub AMissingFileStartsABlankLyricAndAShortLineEndsReading()
        Run(Sub()
                LyricFile = Path.Combine(NewFolder(), "missing.lrc")
                ' Refreshing a path that no longer exists starts a new blank lyric and clears the
                ' path.
                RefreshLyric()
                Assert.True(IsNew)
                Assert.Equal("", LyricFile)
                Messages.Clear()
                ' The unstamped "short" line makes reading fail part way: no rows remain, the log
                ' names startIndex, and a single message reports the read error.
                Open("[00:01.00]one", "short", "[00:02.00]two")
                Assert.Empty(Rows)
                Assert.Contains("startIndex", Editor.NTextLog.Text)
                Assert.StartsWith("读取过程中出现错误", Messages.Single)
            End Sub)
    End Sub
End Class
