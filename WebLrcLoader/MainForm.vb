''' <summary>
''' Fetches a web page from the address box and shows it either as raw HTML or with its tags
''' removed. Pressing Enter in the address box or clicking the load button shows a placeholder and
''' enables TimerLoader. The Tick handler then downloads, decodes and displays the page, and
''' disables the timer so each request runs once.
''' </summary>
Public Class MainForm
  Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub


  Private Sub NTextLink_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NTextLink.KeyDown
    If e.KeyCode = Keys.Enter Then
      NTextContent.Text = "正在获取中..."
      TimerLoader.Enabled = True
    End If
  End Sub

  Private Sub NTextLink_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NTextLink.MouseClick
    NTextLink.SelectAll()
  End Sub

  Private Sub NButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonLoad.Click
    NTextContent.Text = "正在获取中..."
    TimerLoader.Enabled = True
  End Sub

  Private Sub TimerLoader_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLoader.Tick
    Try
      If NTextLink.Text.ToLower.IndexOf("http") <> 0 Then NTextLink.Text = "http://" & NTextLink.Text
      Dim data As Byte() = WebClienter.DownloadData(New Uri(NTextLink.Text))
      Dim html As String
      ' An empty encoding box falls back to Encoding.Default. An unknown encoding name throws and
      ' ends up in the Catch below.
      If NTextEncoding.Text = "" Then
        html = System.Text.Encoding.Default.GetString(data)
      Else
        html = System.Text.Encoding.GetEncoding(NTextEncoding.Text).GetString(data)
      End If
      If NRadioHTML.Checked = True Then
        NTextContent.Text = html
      ElseIf NRadioText.Checked = True Then
        ' Removes only tags whose names start with a lowercase letter, and keeps the text between
        ' them.
        NTextContent.Text = System.Text.RegularExpressions.Regex.Replace(html, "(<[a-z]+[^>]*>)|(</[a-z\d]+>)", "")
      End If
      TimerLoader.Enabled = False
    Catch ex As Exception
      NTextContent.Text = "出现异常:" & ex.Message
      ' Disabling the timer here as well stops a failing request from being retried on every tick.
      TimerLoader.Enabled = False
    End Try
  End Sub

End Class
