' Reads the ID3v1 tag stored in the last 128 bytes of an MP3 into title, artist, album, year and
' comment strings. It also removes characters that Windows forbids in file names, and renames a
' file while building a timestamped log entry. The functions share no state. ID3v1Loader, RipName
' and TryRename each catch their own exceptions and fold any failure into their return value.
Imports System.IO.StreamReader
Imports System.Text
Module ModFunction

    ''' <summary>
    ''' 载入ID3V1信息
    ''' 返回数组：0标题【数组】1作者【数组】2专辑【数组】3年份【数组】4注释【数组】】
    ''' </summary>
    ''' <param name="FileName">MP3文件的路径【FULL】</param>
    ''' <returns>字符串数组</returns>
    Public Function ID3v1Loader(ByVal FileName As String) As String()
        Try
            ' There are six slots (indices 0 to 5), but only 0 to 4 are filled, so slot 5 stays
            ' Nothing. If the TAG marker is absent, every slot stays Nothing.
            Dim ReturnMsg(5) As String
            Dim TmpFileStream As System.IO.FileStream
            Dim FL As Long = My.Computer.FileSystem.GetFileInfo(FileName).Length

            TmpFileStream = New System.IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim BinStream As New System.IO.BinaryReader(TmpFileStream, Encoding.Default)
            ' Seeks to the start of the 128-byte trailer. For a file shorter than 128 bytes the
            ' position is negative, setting it throws, and the Catch returns the error array.
            TmpFileStream.Position = FL - 128
            Dim TempMsg As String
            TempMsg = ByteToString(BinStream.ReadBytes(3))

            If TempMsg.ToUpper <> "TAG" Then
                'NOT MP3'S FILE"
            Else
                ' Fixed-width fields are padded with zero bytes, which are stripped here. The
                ' reads total 3+30+30+30+4+28 = 125 bytes, so the trailer's final three bytes are
                ' left unread.
                TempMsg = ByteToString(BinStream.ReadBytes(30)).Replace(vbNullChar, "")
                ReturnMsg(0) = TempMsg

                TempMsg = ByteToString(BinStream.ReadBytes(30)).Replace(vbNullChar, "")
                ReturnMsg(1) = TempMsg

                TempMsg = ByteToString(BinStream.ReadBytes(30)).Replace(vbNullChar, "")
                ReturnMsg(2) = TempMsg

                TempMsg = ByteToString(BinStream.ReadBytes(4)).Replace(vbNullChar, "")
                ReturnMsg(3) = TempMsg

                TempMsg = ByteToString(BinStream.ReadBytes(28)).Replace(vbNullChar, "")
                ReturnMsg(4) = TempMsg
            End If

            BinStream.Close()
            TmpFileStream.Close()
            Return ReturnMsg
        Catch ex As Exception
            ' This array has three elements with "Error" first, so callers must check element 0
            ' before treating the result as tag fields.
            Return New String() {"Error", ex.Message, Nothing}
        End Try
    End Function

    ''' <summary>
    ''' BYTE转换STRING
    ''' </summary>
    ''' <param name="Bytes">需要转换的BYTE数组</param>
    ''' <returns>转换结果字符串</returns>
    Public Function ByteToString(ByVal Bytes() As Byte) As String
        ' Encoding.Default is the machine's ANSI code page on .NET Framework, so the decoded text
        ' depends on the system locale.
        Return Encoding.Default.GetString(Bytes)
    End Function

    ''' <summary>
    ''' 清除文件名中的非法字符
    ''' 塞入文件名，返回去掉非法字符之后的名字
    ''' </summary>
    ''' <param name="Name">要过滤的文件</param>
    ''' <returns>过滤后的文件名</returns>
    Public Function RipName(ByVal Name As String) As String
        Dim ReturnString As String = Name
        Try
            ' Both slashes are removed, so the result cannot add directory parts. If every
            ' character is illegal, the result is an empty string.
            ReturnString = ReturnString.Replace("""", "")
            ReturnString = ReturnString.Replace("\", "")
            ReturnString = ReturnString.Replace(":", "")
            ReturnString = ReturnString.Replace("<", "")
            ReturnString = ReturnString.Replace(">", "")
            ReturnString = ReturnString.Replace("|", "")
            ReturnString = ReturnString.Replace("?", "")
            ReturnString = ReturnString.Replace("*", "")
            ReturnString = ReturnString.Replace("/", "")

            Return ReturnString
        Catch ex As Exception
            Return ReturnString
        End Try

    End Function

    ''' <summary>
    ''' 执行重命名文件
    ''' 返回重命名结果记录
    ''' </summary>
    ''' <param name="OldName">文件全路径</param>
    ''' <param name="NewName">新文件名</param>
    ''' <returns>结果记录</returns>
    Public Function TryRename(ByVal OldName As String, ByVal NewName As String)
        Dim ReturnMsg As String = ""
        Try
            ' RenameFile expects a bare new name, not a path. A clash with an existing file or an
            ' invalid name throws and is logged by the Catch.
            My.Computer.FileSystem.RenameFile(OldName, NewName)
            ReturnMsg = Now.ToString & Environment.NewLine & _
            My.Computer.FileSystem.GetName(OldName) & Environment.NewLine & _
            "被重命名为" & Environment.NewLine & NewName & Environment.NewLine & _
            "---------------" & Environment.NewLine
            Return ReturnMsg
        Catch ex As Exception
            ' Uses the same layout as the success entry, with the exception message in place of
            ' the new name.
            ReturnMsg = Now.ToString & Environment.NewLine & _
            My.Computer.FileSystem.GetName(OldName) & Environment.NewLine & _
            "重命名失败" & Environment.NewLine & ex.Message & Environment.NewLine & _
            "---------------" & Environment.NewLine
            Return ReturnMsg
        End Try

    End Function


End Module
