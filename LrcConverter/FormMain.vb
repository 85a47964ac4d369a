''' <summary>
''' Converts LRC lyric files into plain-text .txt files, from files copied to the clipboard, from
''' every .lrc file in a chosen folder, or from LRC text on the clipboard itself. Monitor and the
''' folder button both pass each .lrc path to Converter. Converter reads the tags into the shared
''' Lrc fields and the lyric lines into LrcChar, then returns the finished text for the caller to
''' write out. TargetFolder is chosen per file by Monitor and once per run by the folder button, and
''' Monitor's log is saved there. ConvertText works on a string alone and never touches those
''' fields.
''' </summary>
Public Class FormMain
    Inherits Nevron.UI.WinForm.Controls.NForm
    ''' <summary>
    ''' Holds a copy of a clipboard file list for IsTheSame to compare against; MakeSame fills it
    ''' and ButtonMonFile seeds it.
    ''' </summary>
    Dim ClipCache() As String
    ''' <summary>
    ''' Lines gathered by SubLog during a Monitor run; ButtonMonFile empties it first, and Monitor
    ''' may save it when done.
    ''' </summary>
    Dim LogText As String = ""
    ''' <summary>
    ''' Output folder of the current or last file; Monitor also puts its log file here, so after a
    ''' run it is the folder of the last .lrc file it converted.
    ''' </summary>
    Dim TargetFolder As String = ""
    ''' <summary>
    ''' The tags of the file being converted; Converter empties them before each file.
    ''' </summary>
    Public Lrcti As String
    Public Lrcar As String
    Public Lrcal As String
    Public Lrcby As String
    ''' <summary>
    ''' Set only when a "[MediaFile]=" line names a file that exists; Converter does not clear it
    ''' between files.
    ''' </summary>
    Public CurrentMedia As String
    ''' <summary>
    ''' Up to 1001 lyric lines of one file (indices 0 to 1000); unused slots hold the
    ''' "&lt;@!-!@&gt;" marker, which ends the output.
    ''' </summary>
    Dim LrcChar(1000) As String
    ''' <summary>
    ''' Compares the clipboard's file drop list with ClipCache in order and returns False at the
    ''' first difference. Any exception, such as the clipboard listing more files than ClipCache has
    ''' slots, gives True.
    ''' </summary>
    Private Function IsTheSame() As Boolean
        Try
            Dim counter As Integer = 0
            For Each plx As String In My.Computer.Clipboard.GetFileDropList
                If ClipCache(counter) <> plx Then
                    Return False
                End If
                counter += 1
            Next
            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Copies the clipboard's file drop list into ClipCache; ReDim takes an upper bound, so the
    ''' array gets one slot more than there are files, e.g. three files give four slots.
    ''' </summary>
    Private Sub MakeSame()
        Dim counter As Integer = 0
        ReDim ClipCache(My.Computer.Clipboard.GetFileDropList.Count)
        For Each plx As String In My.Computer.Clipboard.GetFileDropList
            ClipCache(counter) = plx
            counter += 1
        Next
    End Sub

    Private Sub ButtonFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFolder.Click
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextTargetPath.Text = FolderBrowser.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Appends one line ending in CR LF to LogText.
    ''' </summary>
    Private Sub SubLog(ByVal sLog As String)
        LogText = LogText & sLog & vbCrLf
    End Sub
    ''' <summary>
    ''' Handles each file currently copied on the clipboard: size check, optional confirmation,
    ''' conversion and writing, with each outcome logged. An exception outside the per-file write,
    ''' e.g. a listed file that no longer exists when its length is read, ends the whole run
    ''' silently.
    ''' </summary>
    Private Sub Monitor()
        '监视剪贴板
        Try
            For Each FileName As String In My.Computer.Clipboard.GetFileDropList
                ' The size limit applies only when the box has text; FileInfo.Length is in bytes,
                ' so the limit is taken as a byte count.
                If TextFileVolume.Text <> "" Then
                    If My.Computer.FileSystem.GetFileInfo(FileName).Length > TextFileVolume.Text Then
                        SubLog(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "大小超过限制")
                        Continue For
                    End If
                End If
                ' A name without an extension is passed over, and ".LRC" counts as ".lrc".
                If IO.Path.GetExtension(FileName).ToLower = ".lrc" Then
                    If CheckTip.Checked = True Then
                        ' With CheckTip checked, each file needs a Yes; any other answer logs the
                        ' cancel and moves on to the next file.
                        If MsgBox("是否转换" & FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1), MsgBoxStyle.YesNo, "Converting") <> MsgBoxResult.Yes Then
                            SubLog(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "转换被用户取消")
                            Continue For
                        End If
                    End If
                    ' Converter does not throw; on a read failure its text is an error message,
                    ' which is then written like a normal result.
                    Dim LrcTxt As String = Converter(FileName)
                    ' With no target path set, output goes beside the source file; a target path
                    ' that does not exist also falls back there.
                    If TextTargetPath.Text = "" Then
                        TargetFolder = FileName.Substring(0, FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                    Else
                        If System.IO.Directory.Exists(TextTargetPath.Text) Then
                            TargetFolder = TextTargetPath.Text
                        Else
                            TargetFolder = FileName.Substring(0, FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                        End If
                    End If
                    ' The base name runs from after the last separator to the last dot, e.g.
                    ' "C:\Music\a.b.lrc" gives "a.b" and the target "a.b.txt". An existing .txt is
                    ' left alone and only logged.
                    If Not System.IO.File.Exists(TargetFolder & "\" & FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, FileName.LastIndexOf(".") - FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1) & ".txt") Then
                        Dim target As String = TargetFolder & "\" & FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, FileName.LastIndexOf(".") - FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1) & ".txt"
                        ' A target that cannot be written fails this file alone, and the log says why.
                        Try
                            Dim writer As New System.IO.StreamWriter(target)
                            writer.Write(LrcTxt)
                            writer.Close()
                            SubLog(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "转换成功")
                        Catch ex As Exception
                            SubLog(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "转换失败:" & ex.Message)
                        End Try
                    Else
                        SubLog(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "文件已存在")
                    End If

                End If
            Next
            ' The log file goes to TargetFolder as it stood after the last file handled.
            If MsgBox("转换已全部完成,是否生成记录？", MsgBoxStyle.YesNo, "Create Log") = MsgBoxResult.Yes Then
                Dim writer As New System.IO.StreamWriter(TargetFolder & "\LrcConvert.Log.TXT")
                writer.Write(LogText)
                writer.Close()

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns a header of title, artist, album and By lines followed by the lyric lines with their
    ''' time tags removed. It fills LrcChar and the four tag fields as it reads, so after a
    ''' successful read they hold this file's values.
    ''' </summary>
    Private Function Converter(ByVal sFile As String)
        Try
            ' Every slot is reset to the marker so lines from a longer previous file are not
            ' printed after this one's.
            For n As Integer = 0 To LrcChar.Length - 1
                LrcChar(n) = "<@!-!@>"
            Next
            ' The tags are emptied too, so a file without one does not take the previous file's.
            Lrcti = Nothing
            Lrcar = Nothing
            Lrcal = Nothing
            Lrcby = Nothing
            ' Encoding.Default is the system's ANSI code page, so files saved in that code page
            ' read correctly.
            Dim reader As New System.IO.StreamReader(sFile, System.Text.Encoding.Default)
            Dim LrcText As String = ""
            Dim TempLine As String = reader.ReadLine
            Dim i As Integer = 0
            ' The loop also ends at end of file, where ReadLine gives Nothing, which VB treats as
            ' equal to "".
            While TempLine <> ""
                ' A tag starts its line, so a lyric line containing "ti:" stays a lyric.
                If TempLine.IndexOf("[ti:") = 0 Then
                    ' Replace drops every "]" in the line, not only the closing one, e.g.
                    ' "[ti:Song]" gives "Song".
                    Lrcti = TempLine.Replace("[ti:", "")
                    Lrcti = Lrcti.Replace("]", "")
                ElseIf TempLine.IndexOf("[ar:") = 0 Then
                    Lrcar = TempLine.Replace("[ar:", "")
                    Lrcar = Lrcar.Replace("]", "")
                ElseIf TempLine.IndexOf("[al:") = 0 Then
                    Lrcal = TempLine.Replace("[al:", "")
                    Lrcal = Lrcal.Replace("]", "")
                ElseIf TempLine.IndexOf("[by:") = 0 Then
                    Lrcby = TempLine.Replace("[by:", "")
                    Lrcby = Lrcby.Replace("]", "")
                ElseIf TempLine.IndexOf("[offset:") = 0 Then
                    'Lrc不进行偏移设置
                Else
                    If TempLine.IndexOf("[MediaFile]=") >= 0 Then
                        Dim MediaFile As String
                        ' The value is everything after the first 12 characters, the length of
                        ' "[MediaFile]=", so the marker is taken to stand at the start of the
                        ' line.
                        MediaFile = TempLine.Substring(12)
                        ' The path is accepted if it exists as given or with "..\" put in front of
                        ' it.
                        If System.IO.File.Exists(MediaFile) = True Or System.IO.File.Exists("..\" & MediaFile) = True Then
                            CurrentMedia = MediaFile
                        End If
                    Else
                        ' Drops every time tag that leads the line, with two or three fraction
                        ' digits, so "[01:23.45]Hello" and "[01:23.456][02:00.00]Hello" give "Hello".
                        LrcChar(i) = System.Text.RegularExpressions.Regex.Replace(TempLine, "^(\[\d+:\d+(\.\d+)?\])+", "")
                        ' i advances only for lyric lines, so tag and media lines leave no gaps; a
                        ' 1002nd lyric line overflows LrcChar and the catch returns an error
                        ' message instead.
                        i += 1
                    End If
                End If


                ' Up to two blank lines in a row are skipped; a third blank line in a row ends the
                ' loop as end of file would, and the rest of the file is not read.
                TempLine = reader.ReadLine
                If TempLine = "" Then
                    TempLine = reader.ReadLine
                End If
                If TempLine = "" Then
                    TempLine = reader.ReadLine
                End If
            End While
            reader.Close()
            ' Tags that were never found are Nothing and print as empty after their labels.
            LrcText = "歌曲:" & Lrcti & vbCrLf & "艺术家:" & Lrcar & vbCrLf & "专辑:" & Lrcal & vbCrLf & "By:" & Lrcby & vbCrLf
            For j As Integer = 0 To LrcChar.Length - 1
                ' Output stops at the first slot still holding the marker, which follows the last
                ' lyric line read.
                If LrcChar(j) <> "<@!-!@>" Then
                    LrcText = LrcText & LrcChar(j) & vbCrLf
                Else
                    Exit For
                End If
            Next
            Return LrcText
        Catch ex As Exception
            ' Errors come back as text, so callers write the message into the .txt instead of
            ' failing.
            Return "转换时发生错误:" & ex.Message
        End Try
    End Function

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Starts a clipboard run with an empty log; ClipCache is reset to two slots, the first holding
    ''' a fixed string.
    ''' </summary>
    Private Sub ButtonMonFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMonFile.Click
        LogText = ""
        ReDim ClipCache(1)
        ClipCache(0) = "PLX,somehow,I think I love you"
        Monitor()
    End Sub

    Private Sub ButtonConvertFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertFolder.Click
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextConvertFolder.Text = FolderBrowser.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Converts every .lrc file directly in the chosen folder, without subfolders. Output goes to
    ''' the target path if it exists, otherwise into the source folder, and unlike Monitor an
    ''' existing .txt is overwritten.
    ''' </summary>
    Private Sub ButtonMonText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMonText.Click
        Try
            If System.IO.Directory.Exists(TextConvertFolder.Text) Then
                If System.IO.Directory.Exists(TextTargetPath.Text) Then
                    TargetFolder = TextTargetPath.Text
                Else
                    TargetFolder = TextConvertFolder.Text
                End If
                For Each FileName As String In System.IO.Directory.GetFiles(TextConvertFolder.Text)
                    If IO.Path.GetExtension(FileName).ToLower = ".lrc" Then
                        Dim LrcTxt As String = Converter(FileName)
                        ' A target that cannot be written is named, and the other files go on.
                        Try
                            ' The output name follows the same base-name rule as Monitor, e.g.
                            ' "a.b.lrc" becomes "a.b.txt".
                            Dim writer As New System.IO.StreamWriter(TargetFolder & "\" & FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, FileName.LastIndexOf(".") - FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1) & ".txt")
                            writer.Write(LrcTxt)
                            writer.Close()
                        Catch ex As Exception
                            MsgBox(FileName.Substring(FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "转换失败:" & ex.Message, MsgBoxStyle.OkOnly, "Converting")
                        End Try

                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the clipboard text with its converted form.
    ''' </summary>
    Private Sub ButtonConvertText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertText.Click
        Dim LrcText As String = ConvertText(My.Computer.Clipboard.GetText)
        My.Computer.Clipboard.SetText(LrcText)

    End Sub
    ''' <summary>
    ''' Strips LRC tags and time tags from a whole text and returns what remains, line breaks
    ''' included. Unlike Converter it adds no header and keeps blank lines.
    ''' </summary>
    Private Function ConvertText(ByVal LrcText As String)
        Dim reString As String = ""
        Try
            reString = LrcText
            ' Each Replace removes every copy of that exact tag text, not only the first found. A
            ' tag with no "]" after it makes the length negative, so Substring throws and the
            ' catch returns the text stripped so far under an error line.
            If LrcText.IndexOf("[ti:") >= 0 Then
                ' Each tag is cut from its "[" to the first "]" after it, wherever it stands.
                reString = reString.Replace(reString.Substring(reString.IndexOf("[ti:"), reString.IndexOf("]", reString.IndexOf("[ti:")) - reString.IndexOf("[ti:") + 1), "")
            End If

            If reString.IndexOf("[ar:") >= 0 Then
                reString = reString.Replace(reString.Substring(reString.IndexOf("[ar:"), reString.IndexOf("]", reString.IndexOf("[ar:")) - reString.IndexOf("[ar:") + 1), "")
            End If

            If reString.IndexOf("[al:") >= 0 Then
                reString = reString.Replace(reString.Substring(reString.IndexOf("[al:"), reString.IndexOf("]", reString.IndexOf("[al:")) - reString.IndexOf("[al:") + 1), "")

            End If

            If reString.IndexOf("[by:") >= 0 Then
                reString = reString.Replace(reString.Substring(reString.IndexOf("[by:"), reString.IndexOf("]", reString.IndexOf("[by:")) - reString.IndexOf("[by:") + 1), "")

            End If

            If reString.IndexOf("[offset:") >= 0 Then
                reString = reString.Replace(reString.Substring(reString.IndexOf("[offset:"), reString.IndexOf("]", reString.IndexOf("[offset:")) - reString.IndexOf("[offset:") + 1), "")

            End If

            ' Matches two or three fraction digits, so "[00:01.23]" and "[00:01.234]" both leave
            ' "[]". This must run before the "[]" removal, which only cleans up the brackets left here.
            reString = System.Text.RegularExpressions.Regex.Replace(reString, "\d\d:\d\d\.\d\d\d?", "")
            ' For example, "[00:12.34]Hi" becomes "[]Hi" after the regex and then "Hi" here.
            reString = reString.Replace("[]", "")
            Return reString
        Catch ex As Exception
            Return "转换时出现错误,可能导致转换不完全" & vbCrLf & reString
        End Try
    End Function

    Private Sub TextTargetPath_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextTargetPath.DragDrop
        ' Only the first dropped path is used; a dropped folder becomes the target path.
        Dim DroppedPath As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString()
        If System.IO.Directory.Exists(DroppedPath) Then
            TextTargetPath.Text = DroppedPath
        End If
    End Sub

    ''' <summary>
    ''' Only file drops get the link effect; anything else is refused, so DragDrop only receives
    ''' FileDrop data.
    ''' </summary>
    Private Sub TextTargetPath_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextTargetPath.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
End Class
