' Shows the ID3v1 tag stored in the last 128 bytes of the file named in TextMediaInfoPath, and the
' Use buttons copy title, artist or album into MainForm. ReadID3v1 reads fixed-width fields and
' also keeps the raw 128 bytes in Mp3Binfo. On load, if the year box then has no four-digit run,
' ID3v1_Guess parses Mp3Binfo again, splitting on null runs instead of fixed offsets. ID3v1_Guess
' needs ReadID3v1 to have run first. Both parsers send errors to OLog instead of raising them.
Option Explicit On
Option Strict On

Imports System.Text.RegularExpressions

Public Class FormMediaInfo

    ''' <summary>
    ''' The file's last 128 bytes as chars, converted by ModMedia.ByteToString; Nothing until
    ''' ReadID3v1 gets past its first read.
    ''' </summary>
    Public Mp3Binfo() As Char

    Private Sub FormMediaInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TextMusicName.Text = ""
            TextMusicArtist.Text = ""
            TextMusicAlbum.Text = ""
            TextMusicYear.Text = ""
            TextRemark.Text = ""

            If IO.File.Exists(TextMediaInfoPath.Text) Then
                ReadID3v1()
                ' An empty year also triggers the guess, but the guess only acts when Mp3Binfo
                ' starts with "TAG".
                If Not System.Text.RegularExpressions.Regex.IsMatch(TextMusicYear.Text, "\d\d\d\d") Then 'ID3v1中Year中不是数字时才进行分析 ,如果不是数字则代表未取到
                    ID3v1_Guess()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonBrowse.Click
        If OpenMediaInfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextMediaInfoPath.Text = OpenMediaInfo.FileName
        End If
        ' This runs even when the dialog is cancelled, so the old path is read again; fields are
        ' not cleared first, so a file without a tag leaves the previous values shown.
        ReadID3v1()
    End Sub

    Private Sub ReadID3v1()
        Dim Fs As IO.FileStream
        Dim FileDataStr As String
        Dim FileSizelong As Long

        Try
            Fs = New IO.FileStream(TextMediaInfoPath.Text, IO.FileMode.Open, IO.FileAccess.Read)
            ' A file shorter than 128 bytes makes the position negative, which throws and is
            ' logged.
            FileSizelong = My.Computer.FileSystem.GetFileInfo(TextMediaInfoPath.Text).Length
            Dim TestBr As New IO.BinaryReader(Fs, System.Text.Encoding.Default)

            '处理ID3v1标签 ,  ID3v1:最后128字节，前三个字节为TAG标记，然后30字节歌曲名，接着30歌手，专辑标题30，发行年份4，随后为30字节备注，最后一个字节为类型
            Fs.Position = FileSizelong - 128
            ' The same 128 bytes are kept for ID3v1_Guess, then read again field by field.
            Mp3Binfo = ModMedia.ByteToString(TestBr.ReadBytes(128)).ToCharArray
            ' Rewinds to the tag start, because the 128-byte read moved the position to the end of
            ' the file.
            Fs.Position = FileSizelong - 128
            FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(3))

            ' ToUpper accepts any case, whereas ID3v1_Guess requires an uppercase "TAG".
            If FileDataStr.ToUpper = "TAG" Then
                ' Sequential reads cover 3+30+30+30+4+30 = 127 bytes, so the final genre byte is
                ' never read.
                FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(30)).Replace(vbNullChar, "")
                TextMusicName.Text = FileDataStr

                FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(30)).Replace(vbNullChar, "")
                TextMusicArtist.Text = FileDataStr

                FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(30)).Replace(vbNullChar, "")
                TextMusicAlbum.Text = FileDataStr

                FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(4)).Replace(vbNullChar, "")
                TextMusicYear.Text = FileDataStr

                FileDataStr = ModMedia.ByteToString(TestBr.ReadBytes(30)).Replace(vbNullChar, "")
                TextRemark.Text = FileDataStr
            End If
            TestBr.Close()
            Fs.Close()
        Catch ex As Exception
            OLog("读取ID3v1时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub NButtonGuess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonGuess.Click
        ID3v1_Guess()
    End Sub

    Public Sub ID3v1_Guess()
        Dim I As Integer
        Dim TempStr As String

        Try
            ' Mp3Binfo is filled by ReadID3v1; when no file was read it is Nothing, Length throws and
            ' the Catch logs it.
            If Mp3Binfo.Length > 1 Then
                '从中分析出标题等
                If Mp3Binfo(0) = "T" And Mp3Binfo(1) = "A" And Mp3Binfo(2) = "G" Then
                    ''ID3v1:最后128字节，前三个字节为TAG标记，然后30字节歌曲名，接着30歌手，专辑标题30，发行年份4，随后为30字节备注，最后一个字节为类型

                    '标题
                    TempStr = ""
                    I = 3
                    ' The scan starts after "TAG" and stops at the first null or at index 33,
                    ' which ends the 30-byte title field.
                    Do While Mp3Binfo(I) <> ControlChars.NullChar And I < 33
                        TempStr &= Mp3Binfo(I)
                        I += 1
                    Loop
                    TextMusicName.Text = TempStr

                    '艺术家
                    TempStr = ""
                    ' Skips null padding, so the artist starts at the first non-null char. For
                    ' example, if the title "AB" fills indexes 3–4, the artist starts at 33.
                    Do While Mp3Binfo(I) = ControlChars.NullChar
                        I += 1
                    Loop
                    Do While Mp3Binfo(I) <> ControlChars.NullChar And I < 63
                        TempStr &= Mp3Binfo(I)
                        I += 1
                    Loop
                    TextMusicArtist.Text = TempStr

                    '专辑
                    TempStr = ""
                    Do While Mp3Binfo(I) = ControlChars.NullChar
                        I += 1
                    Loop
                    Do While Mp3Binfo(I) <> ControlChars.NullChar And I < 93
                        TempStr &= Mp3Binfo(I)
                        I += 1
                    Loop
                    TextMusicAlbum.Text = TempStr

                    '发行年或其它
                    TempStr = ""
                    ' Year and remark are adjacent with no separator, so they are collected
                    ' together as one string.
                    Do While Mp3Binfo(I) = ControlChars.NullChar
                        I += 1
                    Loop
                    ' Stopping before the last index leaves out the genre byte.
                    Do While Mp3Binfo(I) <> ControlChars.NullChar And I < 128 And I < Mp3Binfo.Length - 1
                        TempStr &= Mp3Binfo(I)
                        I += 1
                    Loop
                    ' For example, "1999Live" gives year "1999" and remark "Live". If the string
                    ' is shorter than 4, Substring throws and the remark box keeps its old text.
                    TextMusicYear.Text = TempStr.Substring(0, 4)

                    '备注
                    TextRemark.Text = TempStr.Substring(4)
                End If
            End If
        Catch ex As Exception
            OLog("分析ID3v1时发生错误:" & ex.Message)
        End Try
    End Sub

    Private Sub NButtonUseTi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonUseTi.Click
        ' Only non-empty values are copied, so a blank field never overwrites what MainForm
        ' already holds.
        If TextMusicName.Text <> "" Then
            MainForm.TextTi.Text = TextMusicName.Text
        End If
    End Sub

    Private Sub NButtonUseAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonUseAr.Click
        If TextMusicArtist.Text <> "" Then
            MainForm.TextAr.Text = TextMusicArtist.Text
        End If
    End Sub

    Private Sub NButtonUseAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonUseAl.Click
        If TextMusicAlbum.Text <> "" Then
            MainForm.TextAl.Text = TextMusicAlbum.Text
        End If
    End Sub

End Class
