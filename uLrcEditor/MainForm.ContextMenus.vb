' Handles the main form's drag-and-drop, context-menu, key and timer events. Each is a thin
' handler that reads the form's controls and then either edits the paired ListTimeLine and
' ListLyric lists or hands off to helpers such as LrcNew, BreakInsert and the SourcePanel editor.
' The two lists hold the time tag and the lyric text of one row at the same index, so a handler
' that merges rows changes both lists at that index. Errors in the guarded handlers go to OLog
' instead of being shown. The A-B repeat runs on the shared ReTimes, RePosition and ResPosition
' values, which TimerRepeat reads on every tick.
Imports Nevron.UI.WinForm.Docking
Imports System.IO

Partial Public Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub ListTimeLine_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListTimeLine.DragDrop
        Try
            ' Only the first path of a multi-file drop is used; the rest are ignored.
            Dim LrcName As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            If GetExtension(LrcName).ToLower = ".lrc" Then
                LrcNew(LrcName)
            Else
                ' Other extensions are still opened through LrcNew, but only after the user
                ' confirms.
                If MsgBox("非LRC文件,是否继续导入？", MsgBoxStyle.YesNo, "NOT LRC") = MsgBoxResult.Yes Then LrcNew(LrcName)
            End If
        Catch ex As Exception
            OLog("拖放时间面板时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub ListTimeLine_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListTimeLine.DragEnter
        ' Without an effect other than None the DragDrop event would not fire, so only file drops
        ' are accepted.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Link Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub cMenuCombination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMenuCombination.Click
        Try
            Dim SIndexT As Integer = ListTimeLine.SelectedIndex
            ' A next row must exist, so the last row or an empty selection does nothing.
            If SIndexT >= 0 And SIndexT + 1 < ListTimeLine.Items.Count Then
                ' The two lyric texts are joined with the ComboString setting; the first row keeps
                ' its time tag and the second row's time is dropped.
                Dim S As String = ListLyric.Items(ListLyric.SelectedIndex).Text & My.Settings.ComboString & ListLyric.Items(ListLyric.SelectedIndex + 1).Text
                ' The next row is removed from both lists so the indexes of the two lists stay
                ' paired.
                ListTimeLine.Items.RemoveAt(SIndexT + 1)
                ListLyric.Items(SIndexT).Text = S
                ListLyric.Items.RemoveAt(SIndexT + 1)
            End If
        Catch ex As Exception
            OLog("在合并时发生错误:" & ex.Message)
        End Try

    End Sub

    Private Sub cMenuBreak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMenuBreak.Click
        Try
            Dim SIndexT As Integer = ListTimeLine.SelectedIndex
            If SIndexT >= 0 Then
                Dim S As String = ListLyric.Items(SIndexT).Text
                ' A "/" at position 0 does not count, so a line must have text before the first
                ' "/" before it can be split.
                If S.IndexOf("/") > 0 Then
                    BreakInsert(S, SIndexT)
                Else
                    FormMsgBox.ShowDialog()
                End If
            End If
        Catch ex As Exception
            OLog("在分解时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub cMenuCopyMedia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMenuCopyMedia.Click
        Try
            If File.Exists(TextMedia.Text) Then
                Dim FileCollections As New System.Collections.Specialized.StringCollection
                FileCollections.Add(TextMedia.Text)
                ' The file goes on the clipboard as a file-drop list, so it can be pasted as a
                ' file rather than as its path text.
                My.Computer.Clipboard.SetFileDropList(FileCollections)
            End If
        Catch ex As Exception
            OLog("复制媒体文件到剪贴板时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub cMenuLaunchPlayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMenuLaunchPlayer.Click
        If File.Exists(TextMedia.Text) Then
            Dim Media As New Process
            ' The media path itself is started as the process, so the file opens in whatever
            ' program the system has for it.
            Media.StartInfo.FileName = TextMedia.Text
            Media.Start()
        Else
            MsgBox("媒体文件不存在！", MsgBoxStyle.OkOnly, "File Does Not Exist")
        End If
    End Sub

    Private Sub cMenuReadMediaInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMenuReadMediaInfo.Click
        ' The path is set before Show so the info form already has it when it opens.
        FormMediaInfo.TextMediaInfoPath.Text = TextMedia.Text
        FormMediaInfo.Show()
    End Sub

    Private Sub MenuNShowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNShowMain.Click
        ' Brings the main form back after it has been hidden, as ShellPlugin does.
        Visible = True
    End Sub

    Private Sub srMenuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuUndo.Click
        SourcePanel.Undo()
    End Sub

    Private Sub srMenuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuRedo.Click
        SourcePanel.Redo()
    End Sub

    Private Sub srMenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuCopy.Click
        SourcePanel.Copy()
    End Sub

    Private Sub srMenuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuCut.Click
        SourcePanel.Cut()
    End Sub

    Private Sub srMenuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuPaste.Click
        SourcePanel.Paste()
    End Sub

    Private Sub srMenuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srMenuSelectAll.Click
        SourcePanel.SelectAll()
    End Sub

    Private Sub NListRecovery_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NListRecovery.KeyDown
        Try
            If NListRecovery.SelectedIndex >= 0 Then
                ' Ctrl+C copies only the selected item's text; other keys are ignored.
                If e.Control And e.KeyCode = Keys.C Then
                    My.Computer.Clipboard.SetText(NListRecovery.Items(NListRecovery.SelectedIndex).Text)
                End If
            End If
        Catch ex As Exception
            OLog("复制回收站选中项时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub TimerRepeat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRepeat.Tick
        Try
            ' Once the repeat count reaches zero the timer turns itself off, so the repeat needs
            ' no outside stop.
            If ReTimes <= 0 Then
                TimerRepeat.Enabled = False
            ElseIf MediaPlayer.Ctlcontrols.currentPosition >= RePosition Then
                MediaPlayer.Ctlcontrols.currentPosition = ResPosition
                ReTimes = ReTimes - 1
            End If
        Catch ex As Exception
            OLog("进行A-B重复时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub MenuImportCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportCopy.Click
        Dim Clip As String = My.Computer.Clipboard.GetText

        Dim Pattern As String = "\r\n"
        ' The split is on CRLF only, so text with bare LF line breaks becomes a single item, and
        ' empty lines become empty items.
        Dim ClipArray() As String = System.Text.RegularExpressions.Regex.Split(Clip, Pattern)
        ' Output the results.
        Dim ClipArrayItem As String
        For Each ClipArrayItem In ClipArray
            NListReady.Items.Add(ClipArrayItem)
        Next ClipArrayItem

    End Sub

    Public Delegate Function CommandEventHandler(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.CommandEventArgs) As Object

End Class
