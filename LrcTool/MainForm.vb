' Lets the user choose an .lrc file by dropping it on TextLrcFile, browsing or typing, and warns
' in LabelFile while the path names no existing file. The buttons hand work to TimeAdjust, LrcSave
' and ReadTime, and LabelNotice reports a step only when that call returns true.
Imports System.IO
Public Class MainForm
    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.LabelNotice.Text = ""
        Me.LabelFile.Text = ""
    End Sub

    Private Sub TextLrcFile_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles TextLrcFile.DragDrop
        ' Only the first of several dropped files is used; the rest are ignored.
        Dim DroppedPath As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString()
        ' ToLower makes the check case-insensitive, so "Song.LRC" gives ".lrc" and is accepted,
        ' while other files are dropped silently.
        If My.Computer.FileSystem.GetFileInfo(DroppedPath).Extension.ToLower = ".lrc" Then
            ' Assigning Text raises TextChanged, which rechecks that the file exists.
            Me.TextLrcFile.Text = DroppedPath
        End If
    End Sub

    Private Sub TextLrcFile_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles TextLrcFile.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Any file drop shows the link cursor, because the extension is only checked once the
            ' file is dropped.
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextLrcFile_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextLrcFile.MouseClick
        ' Selecting all on click lets a new path replace the old one by typing or pasting; the
        ' time boxes below do the same.
        Me.TextLrcFile.SelectAll()
    End Sub

    Private Sub TextLrcFile_TextChanged(sender As Object, e As System.EventArgs) Handles TextLrcFile.TextChanged
        ' Runs on every edit, so a partly typed or empty path shows the warning until it names an
        ' existing file.
        If File.Exists(Me.TextLrcFile.Text) = False Then
            Me.LabelFile.Text = "目标文件不存在！"
            Me.LabelFile.ForeColor = Color.Red
        Else
            Me.LabelFile.Text = ""
        End If
    End Sub

    Private Sub ButtonBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowse.Click
        If Me.OpenLrc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TextLrcFile.Text = Me.OpenLrc.FileName
        End If
    End Sub

    Private Sub ButtonStart_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStart.Click
        If TimeAdjust() Then    ' <--ModOuter
            ' Set only when TimeAdjust succeeds; a failure leaves its own notice.
            Me.LabelNotice.Text = "调整完成"
        End If
    End Sub


    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        ' Saves to whatever path the text box holds at this moment.
        If LrcSave(Me.TextLrcFile.Text) Then    ' <--ModOuter
            Me.LabelNotice.Text = "已存储到源文件"
        End If
    End Sub

    Private Sub ButtonSaveAs_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSaveAs.Click
        If Me.SaveAs.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' vbNewLine puts the saved path on its own line under the message.
            If LrcSave(Me.SaveAs.FileName) Then Me.LabelNotice.Text = "已存储到" & vbNewLine & Me.SaveAs.FileName
        End If
    End Sub

    Private Sub ButtonReLoad_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReLoad.Click
        ReadTime()
    End Sub

    Private Sub TextBegin_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBegin.MouseClick
        Me.TextBegin.SelectAll()
    End Sub

    Private Sub TextTASEC_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextTASEC.MouseClick
        Me.TextTASEC.SelectAll()
    End Sub

    Private Sub TextTAMMS_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextTAMMS.MouseClick
        Me.TextTAMMS.SelectAll()
    End Sub
End Class
