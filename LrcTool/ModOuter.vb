''' <summary>
''' Loads an LRC lyrics file into shared module state, shifts its timestamps and writes it back out.
''' ReadTime fills TimeLine and LrcChar in step, sets TotalLine, and keeps the tag fields and the
''' media path. TimeAdjust rereads the file, then shifts a range of lines, using TimeToInt and
''' TimeToString to convert between "mm:ss.xx" text and hundredths of a second. LrcSave writes the
''' tags, the timed lines and the media line from that same state.
''' </summary>
Module ModOuter

    ''' <summary>
    ''' TimeLine and LrcChar run in parallel: index i holds the bracketless stamp and the text of
    ''' one timed line. Each has 501 slots, and a file with more timed lines throws inside ReadTime.
    ''' </summary>
    Public TimeLine(500) As String
    Public LrcChar(500) As String
    ''' <summary>
    ''' Only entries below TotalLine belong to the current file; slots past it may still hold an
    ''' earlier file's lines.
    ''' </summary>
    Public TotalLine As Integer = 0
    Public Lrcti, Lrcar, Lrcal, Lrcby As String
    ''' <summary>
    ''' The offset is kept as text and written back unchanged; TimeAdjust does not apply it.
    ''' </summary>
    Public Lrcoff As String = "500"
    Public CurrentMedia As String = ""

    Public Function ReadTime() As Boolean
        ' Outside the Try, so that a read that fails is closed in the Catch.
        Dim FileReader As System.IO.StreamReader = Nothing
        Try
            Dim sLine As String
            Dim aFile As String
            Dim i As Integer
            aFile = MainForm.TextLrcFile.Text
            If (System.IO.File.Exists(aFile) = False) Then
                MainForm.LabelNotice.Text = "文件不存在"
                Return False
            End If
            ' A file without some tags or the media line keeps none of an earlier file's.
            Lrcti = Nothing
            Lrcar = Nothing
            Lrcal = Nothing
            Lrcby = Nothing
            Lrcoff = "500"
            CurrentMedia = ""

            FileReader = New System.IO.StreamReader(aFile, System.Text.Encoding.Default)
            sLine = FileReader.ReadLine()
            Dim ssFILE As String
            i = 0
            ' A null from ReadLine at end of file compares equal to "" in Visual Basic, so this
            ' ends the read either at end of file or at a blank line.
            Do Until sLine = ""
                ' A tag starts its line, so a lyric that contains "ti:" stays a lyric.
                If (sLine.IndexOf("[ti:") = 0) Then

                    Lrcti = sLine.Replace("[ti:", "")
                    Lrcti = Lrcti.Replace("]", "")
                ElseIf (sLine.IndexOf("[ar:") = 0) Then
                    Lrcar = sLine.Replace("[ar:", "")
                    Lrcar = Lrcar.Replace("]", "")
                ElseIf (sLine.IndexOf("[al:") = 0) Then
                    Lrcal = sLine.Replace("[al:", "")
                    Lrcal = Lrcal.Replace("]", "")
                ElseIf (sLine.IndexOf("[by:") = 0) Then
                    Lrcby = sLine.Replace("[by:", "")
                    Lrcby = Lrcby.Replace("]", "")
                ElseIf (sLine.IndexOf("[offset:") = 0) Then
                    Lrcoff = sLine.Replace("[offset:", "")
                    Lrcoff = Lrcoff.Replace("]", "")
                ElseIf (sLine.IndexOf("[MediaFile]=") >= 0) Then
                    ' The media path is taken as everything after the 12-character marker, which
                    ' assumes the marker starts the line.
                    ssFILE = sLine.Substring(12)
                    ' A file found in the current or the parent folder is accepted, but the name
                    ' is stored as written.
                    If (System.IO.File.Exists(ssFILE) = True) Or (System.IO.File.Exists("..\" & ssFILE) = True) Then
                        CurrentMedia = ssFILE
                    End If
                Else
                    ' A timed line is taken as a 10-character "[mm:ss.xx]" stamp followed by the
                    ' text. A shorter line throws and ends the read, which the notice reports.
                    LrcChar(i) = sLine.Substring(10)
                    TimeLine(i) = sLine.Substring(0, 10)
                    TimeLine(i) = TimeLine(i).Replace("[", "")
                    TimeLine(i) = TimeLine(i).Replace("]", "")
                    i = i + 1
                End If
                ' TotalLine is updated on each pass, so a read that throws partway still counts
                ' the lines stored so far.
                TotalLine = i
                sLine = FileReader.ReadLine()
                ' Up to two blank lines in a row are skipped; a third ends the read, and anything
                ' after it is dropped.
                If (sLine = "") Then sLine = FileReader.ReadLine()
                If (sLine = "") Then sLine = FileReader.ReadLine()
            Loop
            FileReader.Close()
            Return True

        Catch ex As Exception
            If FileReader IsNot Nothing Then FileReader.Close()
            MainForm.LabelNotice.Text = "读取失败" & vbNewLine & ex.Message
            Return False
        End Try

    End Function


    Public Function TimeAdjust() As Boolean
        ' Rereads the file first, so each shift applies to the saved times rather than to an
        ' earlier shift; a file that fails to read is not adjusted.
        If Not ReadTime() Then Return False
        Try
            Dim msAJ As Integer
            Dim CurrTime As Integer
            Dim CurrMS As Integer
            Dim BGLINE As Integer
            Dim EDLINE As Integer = TotalLine - 1
            Dim i As Integer

            ' Empty fields are written back to the form as 0 as well as used as 0.
            If MainForm.TextTASEC.Text = "" Then MainForm.TextTASEC.Text = 0
            If MainForm.TextTAMMS.Text = "" Then MainForm.TextTAMMS.Text = 0
            ' The shift is in hundredths of a second: 1.5 seconds and 20 hundredths give 150 + 20
            ' = 170.
            msAJ = CInt(CDbl(MainForm.TextTASEC.Text) * 100 + CDbl(MainForm.TextTAMMS.Text))
            If MainForm.RadioEarly.Checked = True Then
                msAJ = msAJ * (-1)
            End If
            If MainForm.TextBegin.Text = "" Then MainForm.TextBegin.Text = 0
            BGLINE = CInt(MainForm.TextBegin.Text)
            ' A begin line past the last timed line would adjust nothing.
            If BGLINE > EDLINE Then Throw New IndexOutOfRangeException()
            For i = BGLINE To EDLINE
                ' A malformed stamp parses as 0, so that line gets the shift alone.
                CurrTime = TimeToInt(TimeLine(i)) + msAJ
                ' A shift earlier than the start clamps the line to 00:00.00.
                If CurrTime < 0 Then CurrTime = 0
                TimeLine(i) = TimeToString(CurrTime)
            Next
            Return True
        Catch ex As Exception
            MainForm.LabelNotice.Text = "调整失败" & vbNewLine & ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Parses "mm:ss.xx" by fixed positions into hundredths, so "01:23.45" gives 1*6000 + 23*100 +
    ''' 45 = 8345. Text that does not fit returns 0.
    ''' </summary>
    Public Function TimeToInt(ByVal sTime As String)
        Try
            Dim iTime As Integer = 0
            Dim min, sec, fsec As Integer

            min = Convert.ToInt32(sTime.Substring(0, 2))
            sec = Convert.ToInt32(sTime.Substring(3, 2))
            fsec = Convert.ToInt32(sTime.Substring(6, 2))
            iTime = min * 60 * 100 + sec * 100 + fsec
            Return iTime
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Inverse of TimeToInt: 8345 gives 45 hundredths, then 83 seconds split into 1 minute and 23
    ''' seconds, which yields "01:23.45". Minutes are not capped at two digits.
    ''' </summary>
    Public Function TimeToString(ByVal sTime As Integer)
        Try
            Dim cRe As String = ""
            Dim min, sec, fsec As Integer
            fsec = sTime Mod 100
            sTime = sTime \ 100
            sec = sTime Mod 60
            min = sTime \ 60
            If min < 10 Then
                cRe += "0" & min.ToString
            Else
                cRe += min.ToString
            End If
            cRe += ":"
            If sec < 10 Then
                cRe += "0" & sec.ToString
            Else
                cRe += sec.ToString
            End If
            cRe += "."
            If fsec < 10 Then
                cRe += "0" & fsec.ToString
            Else
                cRe += fsec.ToString
            End If
            Return cRe
        Catch ex As Exception
            Return "00:00.00"
        End Try


    End Function


    Public Function LrcSave(ByVal AsName As String) As Boolean
        Try
            Dim i As Integer
            Dim EDLINE As Integer = TotalLine - 1
            Dim fileWriter As System.IO.StreamWriter
            ' Adds ".lrc" unless the name already ends with ".lrc", in any case.
            If AsName.LastIndexOf(".") < 0 OrElse AsName.Substring(AsName.LastIndexOf(".")).ToLower <> ".lrc" Then AsName += ".lrc"
            fileWriter = New System.IO.StreamWriter(AsName)
            ' A tag that was never read is written as an empty tag, such as "[ti:]".
            fileWriter.WriteLine("[ti:" & Lrcti & "]")
            fileWriter.WriteLine("[ar:" & Lrcar & "]")
            fileWriter.WriteLine("[al:" & Lrcal & "]")
            fileWriter.WriteLine("[by:" & Lrcby & "]")
            fileWriter.WriteLine("[offset:" & Lrcoff & "]")

            For i = 0 To EDLINE
                ' Adds back the brackets that ReadTime removed from each stamp.
                fileWriter.WriteLine("[" & TimeLine(i) & "]" & LrcChar(i))
            Next

            ' The media line goes last; ReadTime recognises it on any line, so its position does
            ' not matter for rereading.
            If CurrentMedia <> "" Then
                fileWriter.WriteLine("[MediaFile]=" & CurrentMedia)
            End If

            fileWriter.Close()
            Return True
        Catch ex As Exception
            MainForm.LabelNotice.Text = "存储失败" & vbNewLine & ex.Message
            Return False
        End Try
    End Function


End Module
