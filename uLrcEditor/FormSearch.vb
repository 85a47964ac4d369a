''' <summary>
''' Offers find, replace and copy over lyric rows, matching rows by index between the main form's
''' timeline list and lyric list. On load, the three combo boxes are filled with every timeline
''' entry's text, so a combo position equals a row index. Replace and search read those positions
''' back to act on ListLyric rows, and copy hands them to CopyLrc.
''' </summary>
Public Class FormSearch

    ''' <summary>
    ''' Timeline row count taken on load, used to fill the combos and pick the last entry.
    ''' </summary>
    Dim TotalTime As Integer    '总的时间数

    '方法-载入窗体
    Private Sub FormSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TotalTime = MainForm.ListTimeLine.Items.Count              '获得时间总数

            NTextSearch.Text = My.Computer.Clipboard.GetText          '设置剪切板中的文本为要替换的文本

            For i = 0 To TotalTime - 1
                NComboStart.Items.Add(MainForm.ListTimeLine.Items(i).Text)    '添加到起始时间
                NComboEnd.Items.Add(MainForm.ListTimeLine.Items(i).Text)      '添加到结束时间
                NComboCopyStart.Items.Add(MainForm.ListTimeLine.Items(i).Text)
            Next
            ' With no timeline rows, Items(0) throws here and the empty Catch leaves the range
            ' unset.
            NComboStart.Text = NComboStart.Items(0).Text
            NComboEnd.Text = NComboEnd.Items(TotalTime - 1).Text
        Catch ex As Exception
        End Try
    End Sub

    '替换按钮
    Private Sub NButtonInstead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonInstead.Click
        Try
            Dim tStart As Integer = 0
            Dim tEnd As Integer = 0
            ' Maps each chosen text back to a row index; with repeated texts the last matching row
            ' wins, and an unmatched text leaves 0.
            For i = 0 To NComboStart.Items.Count - 1
                If NComboStart.Items(i).Text = NComboStart.Text Then
                    tStart = i
                End If
                If NComboEnd.Items(i).Text = NComboEnd.Text Then
                    tEnd = i
                End If
            Next

            ' Lets the range be picked in either order, e.g. start 7 and end 2 become rows 2
            ' through 7.
            If tStart > tEnd Then
                Dim temp As Integer = tEnd
                tEnd = tStart
                tStart = temp
            End If

            Dim Result As String
            ' Holds redraws until EndUpdate, so all changed rows repaint once.
            MainForm.ListLyric.BeginUpdate()
            For i = tStart To tEnd
                ' An empty search text matches nothing, as Replace cannot take it.
                If NTextSearch.Text <> "" AndAlso MainForm.ListLyric.Items(i).Text.IndexOf(NTextSearch.Text) >= 0 Then
                    Result = MainForm.ListLyric.Items(i).Text.Replace(NTextSearch.Text, NTextInstead.Text)                    '按文本查找同时替换文本
                    MainForm.ListLyric.Items(i).Text = Result                                                       '查找到则替换
                End If
            Next
            MainForm.ListLyric.EndUpdate()
            Combination()
        Catch ex As Exception
            OLog("替换时发生错误:" & ex.Message)
        End Try
    End Sub

    '搜索按钮
    Private Sub NButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonSearch.Click
        Dim Found As Boolean
        Dim tCurrent As Integer         '当前选中的歌词的索引号

        ' With no row selected the search starts at the first row.
        If MainForm.ListTimeLine.SelectedIndex < 0 Then
            tCurrent = -1
        Else
            tCurrent = MainForm.ListTimeLine.SelectedIndex
        End If

        Found = False
        Dim temp As String
        Dim tSearch As String

        ' Scans after the current row without wrapping, so each click moves to the next match;
        ' with row 3 selected it starts at row 4.
        For i = tCurrent + 1 To MainForm.ListTimeLine.Items.Count - 1
            temp = MainForm.ListLyric.Items(i).Text
            tSearch = NTextSearch.Text
            ' Unless NCheckMatch is checked, both sides are lowercased for a case-insensitive
            ' match.
            If NCheckMatch.Checked = False Then
                temp = temp.ToLower
                tSearch = NTextSearch.Text.ToLower
            End If

            If temp.IndexOf(tSearch) >= 0 Then
                MainForm.ListTimeLine.SelectedIndex = i
                Found = True
                Exit For
            End If
        Next

        If Found = False Then
            MsgBox("已搜索完所有项！", , "End")
        End If
    End Sub

    '复制按钮
    Private Sub NButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonCopy.Click
        ' An unselected combo passes -1 to CopyLrc.
        CopyLrc(NComboStart.SelectedIndex, NComboEnd.SelectedIndex, NComboCopyStart.SelectedIndex, NCheckignore.Checked)
    End Sub
End Class
