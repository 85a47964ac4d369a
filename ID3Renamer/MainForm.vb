''' <summary>
''' Renames the .mp3 files directly inside a chosen folder after their ID3v1 tags, and logs each
''' outcome to a text box. The folder box is rechecked on every edit and can be filled from the
''' browse dialog. The rename button walks the folder, takes the tag fields from
''' ModFunction.ID3v1Loader, fills the name pattern, passes it through ModFunction.RipName and hands
''' it to ModFunction.TryRename. The pattern box expands short placeholders such as |T| into the
''' full ones that the rename step fills.
''' </summary>
Public Class MainForm

    Private Sub NTextFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NTextFolder.TextChanged

        ' Only the label changes here and the rename button stays enabled, so its handler checks
        ' the folder again.
        If Not IO.Directory.Exists(NTextFolder.Text) Then
            LabelFolder.Text = "文件夹不存在"
            LabelFolder.ForeColor = System.Drawing.Color.Red
        Else
            LabelFolder.Text = "选择文件夹"
            LabelFolder.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub NButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonBrowse.Click

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Setting the text raises TextChanged, so a chosen folder is validated the same way as
            ' a typed one.
            NTextFolder.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub NButtonRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonRename.Click
        Try
            ' A missing folder ends the click without any log entry, so the red label is the only
            ' feedback.
            If Not IO.Directory.Exists(NTextFolder.Text) Then
                Exit Sub
            End If

            Dim CurrentFile As String = ""
            Dim FileData() As String
            Dim NewName, RenameResult As String
            '-------------------log------------------
            NTextLog.Text &= "------------------------------" & Environment.NewLine
            NTextLog.Text &= "命名格式为" & Environment.NewLine
            NTextLog.Text &= NTextName.Text & Environment.NewLine
            NTextLog.Text &= "---------------" & Environment.NewLine
            '----------------------------------------

            For Each CurrentFile In System.IO.Directory.GetFiles(NTextFolder.Text)

                ' ToLower makes the match case-insensitive, so Song.MP3 is included; GetFiles does
                ' not search subfolders.
                If My.Computer.FileSystem.GetFileInfo(CurrentFile).Extension.ToLower = ".mp3" Then
                    FileData = ModFunction.ID3v1Loader(CurrentFile)
                    ' A file without a tag (every field Nothing) or one that could not be read
                    ' ("Error" and its message) keeps its name, and the log says why.
                    If FileData(0) Is Nothing OrElse FileData(0) = "Error" Then
                        NTextLog.Text &= My.Computer.FileSystem.GetName(CurrentFile) & Environment.NewLine & "重命名失败" & Environment.NewLine & _
                        If(FileData(0) Is Nothing, "没有ID3v1标签", FileData(1)) & Environment.NewLine & "---------------" & Environment.NewLine
                        Continue For
                    End If

                    NewName = NTextName.Text
                    ' An empty pattern falls back to the title alone.
                    If NewName = "" Then NewName = "|Title|"
                    ' Replace is case-sensitive, so only the exact full placeholders are filled;
                    ' "|Artist| - |Title|" with artist A and title B becomes "A - B".
                    NewName = NewName.Replace("|Title|", FileData(0))
                    NewName = NewName.Replace("|Artist|", FileData(1))
                    NewName = NewName.Replace("|Album|", FileData(2))
                    NewName = NewName.Replace("|Year|", FileData(3))
                    ' The extension is added after RipName, so RipName never alters it and it is
                    ' always lowercase.
                    NewName = ModFunction.RipName(NewName) & ".mp3"

                    RenameResult = ModFunction.TryRename(CurrentFile, NewName)
                    '-------------------log------------------
                    NTextLog.Text &= RenameResult
                    '----------------------------------------
                End If
            Next

        Catch ex As Exception
            ' Any exception stops the loop, and files renamed before it keep their new names.
            NTextLog.Text &= "重命名中断" & Environment.NewLine & ex.Message & Environment.NewLine
        End Try
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub NTextName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NTextName.TextChanged
        Try
            Dim Posi As Integer = NTextName.SelectionStart
            Dim Ref As String = NTextName.Text

            ' Both the capitalised and the lowercase short forms are expanded, but other spellings
            ' such as |TI| stay as typed.
            NTextName.Text = NTextName.Text.Replace("|T|", "|Title|")
            NTextName.Text = NTextName.Text.Replace("|t|", "|Title|")
            NTextName.Text = NTextName.Text.Replace("|Ar|", "|Artist|")
            NTextName.Text = NTextName.Text.Replace("|ar|", "|Artist|")
            NTextName.Text = NTextName.Text.Replace("|Al|", "|Album|")
            NTextName.Text = NTextName.Text.Replace("|al|", "|Album|")
            NTextName.Text = NTextName.Text.Replace("|Y|", "|Year|")
            NTextName.Text = NTextName.Text.Replace("|y|", "|Year|")

            ' Ref holds the text from before expansion, so the caret moves by how much the text
            ' grew: typing "|T|" with the caret at 3 gives "|Title|", and the caret lands at
            ' 3+7−3=7, just after the placeholder.
            If NTextName.Text <> Ref Then NTextName.Select(Posi + NTextName.Text.Length - Ref.Length, 0)
        Catch ex As Exception

        End Try
    End Sub
End Class
