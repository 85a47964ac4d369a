Imports uLrcEditor

''' <summary>
''' Tests in the "Editor" collection share one fixture and, under xUnit, run one after another
''' rather than in parallel, so each test must leave the editor fit for the next.
''' </summary>
<Collection("Editor")>
Public Class EditorListTests
    Inherits EditorTestBase

    ''' <summary>
    ''' xUnit supplies the collection's shared EditorFixture, which is handed on to the base class.
    ''' </summary>
    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    ''' <summary>Selects a row as a click on the time list does.</summary>
    Private Shared Sub SelectRow(ByVal index As Integer)
        ' Passing -1 leaves no row selected, which the add step below relies on to append at the
        ' end.
        Editor.ListTimeLine.SelectedIndex = index
    End Sub

    <Fact>
    Public Sub AddInsertAndDeleteKeepListsSourceAndRecovery()
        Run(Sub()
                Open("[00:01.00]one", "[00:03.00]three")
                SelectRow(-1)
                Editor.TextTimeLine.Text = "00:05.00"
                Editor.TextLyric.Text = "five"
                ' With no row selected, Add appends 00:05.00 "five" after the opened rows, giving
                ' one, three, five.
                Click(Editor.BarAdd)
                SelectRow(1)
                Editor.TextTimeLine.Text = "00:02.00"
                Editor.TextLyric.Text = "two"
                ' Plug inserts at the selected row, index 1 ("three"), so "two" lands between
                ' "one" and "three".
                Click(Editor.BarPlug)
                Editor.TextTimeLine.Text = "0"
                ' The Insert key with only "0" in the time box adds no row, as the four-row check
                ' next shows.
                PressKey(Editor.ListTimeLine, Keys.Insert)
                Assert.Equal({"00:01.00|one", "00:02.00|two", "00:03.00|three", "00:05.00|five"}, Rows)
                ' The source panel is kept in step with the list, so the appended line appears
                ' there in "[time]lyric" form.
                Assert.Contains("[00:05.00]five", Editor.SourcePanel.Text)
                SelectRow(0)
                Click(Editor.BarDelete)
                Assert.Equal({"00:02.00|two", "00:03.00|three", "00:05.00|five"}, Rows)
                Assert.DoesNotContain("[00:01.00]one", Editor.SourcePanel.Text)
                ' The deleted line goes to the end of the recovery list in its source form.
                Assert.Equal("[00:01.00]one", Editor.NListRecovery.Items(Editor.NListRecovery.Items.Count - 1).Text)
                Click(Editor.MenuRecy)
                ' The recovery window is the project's default form instance, so the test reads
                ' the same window the menu opened.
                Dim recovery As FormRecyLrc = uLrcEditor.My.MyProject.Forms.FormRecyLrc
                ' The recovery window lists the same lines as the editor's recovery list.
                Assert.Equal(Items(Editor.NListRecovery), Items(recovery.ListRecyContent))
                ' The ID column numbers the lines from 1 as strings; three recovered lines give
                ' "1", "2", "3".
                Assert.Equal(Enumerable.Range(1, Editor.NListRecovery.Items.Count).Select(Function(n) n.ToString), Items(recovery.ListRecyID))
                recovery.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub EditsByButtonEnterAndLiveAreUndone()
        Run(Sub()
                Open("[00:01.00]one", "[00:02.00]two")
                ' Both counters are zeroed so that the undo steps below start from this test's own
                ' edits.
                DoCount = 0
                UndoTimes = 0
                SelectRow(0)
                Editor.TextLyric.Text = "ONE"
                Editor.NButtonEdited.PerformClick()
                Editor.TextTimeLine.Text = "00:01.50"
                Editor.TextLyric.Text = "UNO"
                ' Enter in the lyric box commits both the new time and the new text as a second
                ' edit.
                PressKey(Editor.TextLyric, Keys.Enter)
                Assert.Equal({"00:01.50|UNO", "00:02.00|two"}, Rows)
                ' One undo from the menu and one from the bar revert the two edits in turn, back
                ' to the opened rows.
                Click(Editor.MenuUndo)
                Click(Editor.BarUndo)
                Assert.Equal({"00:01.00|one", "00:02.00|two"}, Rows)
                SelectRow(1)
                Editor.TextLyric.Text = "TWO"
                ' A single button edit followed by a single undo restores the row's old text.
                Editor.NButtonEdited.PerformClick()
                Click(Editor.BarUndo)
                Assert.Equal({"00:01.00|one", "00:02.00|two"}, Rows)
                ' With live change on, typing in the lyric box changes the selected row at once,
                ' without the edit button.
                Editor.CheckrChange.Checked = True
                SelectRow(1)
                Editor.TextLyric.Text = "live"
                ' Moving the lyric-list selection and then turning live change off leaves the
                ' typed text on row 1 and in the source.
                Editor.ListLyric.SelectedIndex = 0
                Editor.CheckrChange.Checked = False
                Assert.Equal({"00:01.00|one", "00:02.00|live"}, Rows)
                Assert.Contains("[00:02.00]live", Editor.SourcePanel.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoGoesOnWhenTheRingOfEditsWrapsAround()
        Run(Sub()
                Open("[00:01.00]one", "[00:02.00]two")
                ' ReDim with upper bound MaxUndoTimes gives MaxUndoTimes + 1 empty slots and drops
                ' edits stored by earlier tests.
                ReDim DoSaving(uLrcEditor.My.Settings.MaxUndoTimes)
                DoCount = 0
                UndoTimes = 0
                SelectRow(0)
                ' Exactly MaxUndoTimes edits are made, enough to carry the ring's write index all
                ' the way around.
                For edit As Integer = 1 To uLrcEditor.My.Settings.MaxUndoTimes
                    Editor.TextLyric.Text = "edit" & edit
                    Editor.NButtonEdited.PerformClick()
                Next
                ' A DoCount back at 0 after MaxUndoTimes edits shows that the index has wrapped.
                Assert.Equal(0, DoCount)
                Click(Editor.BarUndo)
                Click(Editor.BarUndo)
                ' Two undos step back two edits across the wrap. With MaxUndoTimes at 10, the last
                ' edit is "edit10" and the row shows "edit8".
                Assert.Equal({"00:01.00|edit" & (uLrcEditor.My.Settings.MaxUndoTimes - 2), "00:02.00|two"}, Rows)
                ' The ring is emptied again so later tests do not undo into these edits.
                ReDim DoSaving(uLrcEditor.My.Settings.MaxUndoTimes)
            End Sub)
    End Sub

    <Fact>
    Public Sub LiveEditsAreUndoneStepByStepAndRowClicksAddNoUndo()
        Run(Sub()
                Open("[00:01.00]one", "[00:02.00]two", "[00:03.00]three")
                Editor.CheckrChange.Checked = True
                DoCount = 0
                UndoTimes = 0
                SelectRow(0)
                ' Each live change made here, the text and then the time, is meant to be undone on
                ' its own.
                Editor.TextLyric.Text = "uno"
                Editor.TextTimeLine.Text = "00:01.50"
                Editor.ListLyric.SelectedIndex = 1
                SelectRow(0)
                Assert.Equal({"00:01.50|uno", "00:02.00|two", "00:03.00|three"}, Rows)
                Click(Editor.BarUndo)
                ' The first undo reverts only the time and keeps "uno", showing that live edits
                ' are undone one at a time.
                Assert.Equal({"00:01.00|uno", "00:02.00|two", "00:03.00|three"}, Rows)
                Click(Editor.BarUndo)
                Click(Editor.BarUndo)
                Editor.CheckrChange.Checked = False
                ' Three undos in all bring back the opened text.
                Assert.Equal({"00:01.00|one", "00:02.00|two", "00:03.00|three"}, Rows)
            End Sub)
    End Sub

    <Fact>
    Public Sub UpDownLocateAndSortReorderRows()
        Run(Sub()
                Open("[00:03.00]c", "[00:01.00]a", "[00:02.00]b", "[00:05.00]d")
                SelectRow(1)
                ' Up on row 1 swaps "a" with the row above it.
                Click(Editor.BarUp)
                Assert.Equal({"00:01.00|a", "00:03.00|c", "00:02.00|b", "00:05.00|d"}, Rows)
                ' Down moves the row back, restoring c, a, b, d, the order seen after the next
                ' step.
                Click(Editor.BarDown)
                SelectRow(1)
                Click(Editor.BarLocate)
                ' Locating row 1 ("a") changes nothing, as the 02.00 row "b" already follows it.
                Assert.Equal({"00:03.00|c", "00:01.00|a", "00:02.00|b", "00:05.00|d"}, Rows)
                SelectRow(0)
                Click(Editor.BarLocate)
                ' Locating row 0 ("c", 03.00) moves it below "a" and "b", into its place by time.
                Assert.Equal({"00:01.00|a", "00:02.00|b", "00:03.00|c", "00:05.00|d"}, Rows)
                ' The source is rewritten in the new order, one CRLF-separated line per row.
                Assert.Contains("[00:02.00]b" & vbCrLf & "[00:03.00]c", Editor.SourcePanel.Text)
                ' A next row that the source does not hold as such rebuilds the source.
                Open("[00:02.00]b", "[00:03.00]c", "[00:01.00]a")
                ' A space after the bracket makes the source line differ from row "b" as the list
                ' holds it.
                Editor.SourcePanel.Text = Editor.SourcePanel.Text.Replace("[00:02.00]b", "[00:02.00] b")
                SelectRow(2)
                Click(Editor.BarLocate)
                Assert.Contains("[00:01.00]a" & vbCrLf & "[00:02.00]b", Editor.SourcePanel.Text)
                Open("[00:03.00]c", "[00:01.00]a", "[00:03.00]c2", "[00:02.00]b")
                Click(Editor.BarSorting)
                ' Sorting orders rows by time, and the two 03.00 rows keep their opened order, "c"
                ' before "c2".
                Assert.Equal({"00:01.00|a", "00:02.00|b", "00:03.00|c", "00:03.00|c2"}, Rows)
            End Sub)
    End Sub

    <Fact>
    Public Sub CombineSplitAndAnalyseRows()
        Run(Sub()
                ' The joining string comes from settings, so the expected row is built from
                ' whatever it currently holds.
                Dim joint As String = uLrcEditor.My.Settings.ComboString
                Open("[00:01.00]a", "[00:02.00]b", "[00:03.00]c")
                SelectRow(0)
                PressKey(Editor.ListLyric, Keys.Control Or Keys.D)
                ' Ctrl+D followed by the combine item leaves one row: the first row's time and all
                ' three lyrics joined by that string.
                Editor.cMenuCombination.PerformClick()
                Assert.Equal({"00:01.00|a" & joint & "b" & joint & "c"}, Rows)
                Open("[00:01.00]a", "[00:03.00]c/d", "[00:04.00]e", "[00:06.00][00:09.00]late")
                SelectRow(1)
                ' Ctrl+B splits "c/d" at the slash into two rows at 00:03.00, which puts "e" at
                ' index 3 and "late" at index 4.
                PressKey(Editor.ListTimeLine, Keys.Control Or Keys.B)
                SelectRow(3)
                ' The handler answers the split dialog, which opens showing the row's text "e".
                ' Giving it "e1/e2" makes two 00:04.00 rows and moves "late" to index 5.
                OnDialog(Sub(box)
                             Dim split As FormMsgBox = CType(box, FormMsgBox)
                             Assert.Equal("e", split.NTextOrginLrc.Text)
                             split.NTextOrginLrc.Text = "e1/e2"
                             split.NButtonOK.PerformClick()
                         End Sub)
                Editor.cMenuBreak.PerformClick()
                SelectRow(5)
                ' Yes is set as the reply to the prompt the analyse command raises.
                Answer(DialogResult.Yes)
                Editor.cMenuAnalyse.PerformClick()
                ' Analysing the row with two time tags gives one row per tag, 00:06.00 and
                ' 00:09.00, each with "late".
                Assert.Equal({"00:01.00|a", "00:03.00|c", "00:03.00|d", "00:04.00|e1", "00:04.00|e2", "00:06.00|late", "00:09.00|late"}, Rows)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadyLinesReplaceSwapAndAddRows()
        Run(Sub()
                Open("[00:01.00]one", "[00:02.00]two")
                ' The ready list is emptied first, so "r1" and "r2" sit at indexes 0 and 1.
                Click(Editor.BarCleanReady)
                For Each line As String In {"r1", "r2"}
                    Editor.NListReady.Items.Add(line)
                Next
                SelectRow(0)
                Editor.NListReady.SelectedIndex = 0
                Click(Editor.BarTrans)
                SelectRow(1)
                Editor.NListReady.SelectedIndex = 1
                ' Changing from ready swaps instead: row 1 takes "r2" and the ready list takes the
                ' row's old "two".
                Click(Editor.BarChangeFromReady)
                Assert.Equal({"00:01.00|r1", "00:02.00|r2"}, Rows)
                Assert.Equal({"r1", "two"}, Items(Editor.NListReady))
                Assert.Contains("[00:02.00]r2", Editor.SourcePanel.Text)
                Editor.NListReady.SelectedIndex = -1
                ' With no ready line chosen, adding from ready adds nothing, so the last row is
                ' still "r2".
                Click(Editor.BarAddFromReady)
                Assert.Equal("00:02.00|r2", Rows.Last)
                ' A double click with no ready line chosen copies nothing.
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Editor.NListReady, {EventArgs.Empty})
                Editor.NListReady.SelectedIndex = 1
                Click(Editor.BarAddFromReady)
                ' Adding the chosen ready line appends a row at 00:00.00.
                Assert.Equal("00:00.00|two", Rows.Last)
                Click(Editor.BarCleanReady)
                Assert.Empty(Items(Editor.NListReady))
            End Sub)
    End Sub

    <Fact>
    Public Sub ARangeIsCopiedOntoBlankRowsAndTheCopyCommandsFillTheClipboard()
        Run(Sub()
                Open("[00:01.00]a", "[00:02.00]b", "[00:03.00] ", "[00:04.00]kept", "[00:05.00] ")
                SelectRow(1)
                ' Ctrl+Alt+E marks row 1 as the range end, and Ctrl+Alt+S on row 0 marks the
                ' start.
                PressKey(Editor.ListTimeLine, Keys.Control Or Keys.Alt Or Keys.E)
                SelectRow(0)
                PressKey(Editor.ListLyric, Keys.Control Or Keys.Alt Or Keys.S)
                SelectRow(2)
                ' Ctrl+Alt+R copies the range from row 2 on, row by row. Blank row 2 takes "a",
                ' row 3 keeps "kept" because it is not blank, and row 4 stays blank.
                PressKey(Editor.ListTimeLine, Keys.Control Or Keys.Alt Or Keys.R)
                Assert.Equal({"00:01.00|a", "00:02.00|b", "00:03.00|a", "00:04.00|kept", "00:05.00| "}, Rows)
                Click(Editor.MenuCopyTime)
                ' Copying the times puts every time in brackets with a CRLF after each, the last
                ' one included.
                Assert.Equal("[00:01.00]" & vbCrLf & "[00:02.00]" & vbCrLf & "[00:03.00]" & vbCrLf & "[00:04.00]" & vbCrLf & "[00:05.00]" & vbCrLf, Clipboard.GetText)
                Click(Editor.MenuCopyLrc)
                ' Copying the lyrics keeps a blank lyric as its single space, so each row still
                ' gives one line.
                Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "a" & vbCrLf & "kept" & vbCrLf & " " & vbCrLf, Clipboard.GetText)
                SelectRow(3)
                ' Copying time and lyric takes only the selected row, with no line break after it.
                Editor.cMenuCopyTAL.PerformClick()
                Assert.Equal("[00:04.00]kept", Clipboard.GetText)
                Editor.NListReady.Items.Add("ready")
                Editor.NListReady.SelectedIndex = Editor.NListReady.Items.Count - 1
                Click(Editor.MenuCopyReady)
                Assert.Equal("ready", Clipboard.GetText)
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsSelectedWhileTheSourceIsHiddenAreHighlightedWhenItShows()
        Run(Sub()
                ' The source tab is hidden while the rows below are selected.
                ShowTab(Editor.NDockingLyric)
                Open("[00:01.00]one", "[00:02.00]two", "[00:03.00]three")
                SelectRow(0)
                SelectRow(1)
                ShowTab(Editor.NDockingSource)
                Dim source As RichTextBox = Editor.SourcePanel
                source.Select(source.Text.IndexOf("]two") + 1, 3)
                ' Colors are compared through ToArgb because Color equality also weighs how a
                ' color was made, not only its value.
                Assert.Equal(uLrcEditor.My.Settings.SourceColor.ToArgb, source.SelectionColor.ToArgb)
                source.Select(source.Text.IndexOf("]one") + 1, 3)
                ' The earlier selection, "one", has its color put back to the default once "two"
                ' is selected.
                Assert.Equal(uLrcEditor.My.Settings.DefaultSourceColor.ToArgb, source.SelectionColor.ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub HeaderBoxesRewriteTheSourcePanel()
        Run(Sub()
                Open("[ti:Old]", "[ar:Someone]", "[al:Disc]", "[by:Me]", "[00:01.00]one")
                Editor.TextTi.Text = "New"
                Editor.TextAr.Text = "Singer"
                Editor.TextAl.Text = "Album"
                Editor.TextBy.Text = "You"
                ' Each header box rewrites its own tag, and the four tags stay at the top in ti,
                ' ar, al, by order.
                Assert.StartsWith("[ti:New]" & vbCrLf & "[ar:Singer]" & vbCrLf & "[al:Album]" & vbCrLf & "[by:You]", Editor.SourcePanel.Text)
            End Sub)
    End Sub
End Class
