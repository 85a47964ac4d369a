''' <summary>
''' Loads tips from the file named by the TipPath setting into a shared 501-slot array, then shows
''' one by index. An index outside the list wraps around, and the wrapped index is written back to
''' the Count setting.
''' </summary>
Module ModSub

    Public TipArray(500) As String
    Public ArrayCount As Integer = 0
    Public Sub ReadTip()
        Try
            If IO.File.Exists(My.Settings.TipPath) Then
                Dim reader As IO.StreamReader = New IO.StreamReader(My.Settings.TipPath)
                Dim LineStr As String
                Dim TipStr As String
                LineStr = reader.ReadLine
                Do While True
                    ' A blank line where a tip should start, or the end of the file (ReadLine
                    ' gives Nothing, which equals "" here), stops reading, so one blank line
                    ' separates tips and two end the list.
                    If LineStr = "" Then
                        reader.Close()
                        Exit Sub
                    End If
                    TipStr = ""
                    Do While Not LineStr = ""
                        TipStr = TipStr & _
                        LineStr & _
                        Environment.NewLine
                        LineStr = reader.ReadLine
                    Loop
                    TipArray(ArrayCount) = TipStr
                    ArrayCount += 1
                    LineStr = reader.ReadLine
                Loop
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowTip(ByVal Count As Integer)
        Try
            ' Example with three tips: Count 3 finds the empty slot, moves to 4 and wraps to 0,
            ' while Count -1 becomes 2.
            If Count <= ArrayCount And Count >= 0 Then
                If TipArray(Count) = "" Then
                    Count += 1
                    ShowTip(Count)
                Else
                    MainForm.TextShowTip.Text = TipArray(Count)
                End If
            ElseIf ArrayCount > 0 And Count >= ArrayCount Then
                My.Settings.Count = 0
                ShowTip(My.Settings.Count)
            ElseIf ArrayCount > 0 And Count < 0 Then
                My.Settings.Count = ArrayCount - 1
                ShowTip(My.Settings.Count)
            Else
                Application.Exit()
            End If
        Catch ex As Exception

        End Try
    End Sub

End Module
