' Reads song tags from media files for the rest of the editor. ReadID3v1 seeks to the last 128
' bytes of the file and, when the block starts with "TAG", reads the fixed-width ID3v1 fields in
' order: title, artist and album of 30 bytes each, a 4-byte year, then a 30-byte comment.
' ByteToString decodes every field with the system default encoding.
Imports System.IO

Module ModMedia
    Private Function ReadID3v1(ByVal FileName As String)
        Dim TagArray(5) As String
        Try

            Dim fstream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Dim flen As Long = My.Computer.FileSystem.GetFileInfo(FileName).Length
            Dim breader As New BinaryReader(fstream, System.Text.Encoding.Default)
            ' The ID3v1 tag sits in the last 128 bytes of the file.
            fstream.Position = flen - 128
            Dim TextLine As String
            TextLine = ByteToString(breader.ReadBytes(3))
            If TextLine.ToUpper = "TAG" Then
                ' Each field is padded with zero bytes, which are stripped off here.
                TextLine = ByteToString(breader.ReadBytes(30)).Replace(Chr(0), "")
                TagArray(0) = TextLine
                TextLine = ByteToString(breader.ReadBytes(30)).Replace(Chr(0), "")
                TagArray(1) = TextLine
                TextLine = ByteToString(breader.ReadBytes(30)).Replace(Chr(0), "")
                TagArray(2) = TextLine
                TextLine = ByteToString(breader.ReadBytes(4)).Replace(Chr(0), "")
                TagArray(3) = TextLine
                TextLine = ByteToString(breader.ReadBytes(30)).Replace(Chr(0), "")
                TagArray(4) = TextLine
            End If
            breader.Close()
            fstream.Close()
        Catch ex As Exception
            OLog("读取ID3v1时发生错误:" & ex.Message)
            ' On any error the first slot holds "Error", so callers can tell a failed read from a
            ' file that simply has no tag.
            TagArray(0) = "Error"
        End Try
        Return TagArray
    End Function

    Public Function ReadID3v2(ByVal FileName As String)
        Dim TagArray(10) As String
        TagArray(0) = ""
        Return TagArray
    End Function

    Public Function ByteToString(ByVal Bytes() As Byte) As String
        Return System.Text.Encoding.Default.GetString(Bytes)
    End Function

End Module
