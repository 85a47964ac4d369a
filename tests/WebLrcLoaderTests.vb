Imports System.Net
Imports WebLrcLoader

Public Class WebLrcLoaderTests

    Private Shared Function Form() As WebLrcLoader.MainForm
        Return WebLrcLoader.My.MyProject.Forms.MainForm
    End Function

    ''' <summary>Serves one page once on a free local port and returns its address.</summary>
    Friend Shared Function Serve(ByVal page As Byte()) As String
        ' Port 0 lets the system pick a free port, which is read back for the address.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(
            Sub()
                ' Only one client is accepted and then the listener stops, so each Serve call
                ' answers a single request.
                Using client As Sockets.TcpClient = listener.AcceptTcpClient(), stream As Sockets.NetworkStream = client.GetStream()
                    Dim request As New StreamReader(stream)
                    ' Header lines are read until the blank line that ends the request; at end of
                    ' stream ReadLine gives Nothing, which VB compares equal to "", so the loop
                    ' also ends there.
                    While request.ReadLine() <> ""
                    End While
                    ' Content-Length and Connection: close let the client read exactly the page's
                    ' bytes.
                    Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & page.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(page, 0, page.Length)
                End Using
                listener.Stop()
            End Sub)
        server.IsBackground = True
        server.Start()
        Return "127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/lyric.html"
    End Function

    <Fact>
    Public Sub LoadShowsThePageAsTextWithTagsStripped()
        Dim address As String = Serve(Text.Encoding.UTF8.GetBytes("<html><body><p>[00:01.00]歌词</p></body></html>"))
        Run(Sub()
                Form.Show()
                Form.NTextLink.Text = address
                Form.NTextEncoding.Text = "utf-8"
                Form.NRadioText.Checked = True
                Form.NButtonLoad.PerformClick()
                ' The loading text is replaced once the fetch ends, whether it succeeds or fails.
                WaitFor(Function() Form.NTextContent.Text <> "正在获取中...")
                Assert.Equal("[00:01.00]歌词", Form.NTextContent.Text)
                Assert.Equal("http://" & address, Form.NTextLink.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterLoadsThePageAsHtmlInTheNamedEncoding()
        ' Encoding.Unicode gives UTF-16 little-endian bytes with no byte-order mark, so the text
        ' decodes right only in the encoding named below.
        Dim address As String = Serve(Text.Encoding.Unicode.GetBytes("<b>lyric</b>"))
        Run(Sub()
                Form.Show()
                Form.NTextLink.Text = "http://" & address
                Form.NTextEncoding.Text = "utf-16"
                Form.NRadioHTML.Checked = True
                ' Enter in the link box is expected to load just as the button does.
                PressKey(Form.NTextLink, Keys.Enter)
                WaitFor(Function() Form.NTextContent.Text <> "正在获取中...")
                Assert.Equal("<b>lyric</b>", Form.NTextContent.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ABadAddressShowsTheError()
        Run(Sub()
                Form.Show()
                ' A scheme with no host must produce the error text rather than a hang.
                Form.NTextLink.Text = "http://"
                Form.NButtonLoad.PerformClick()
                WaitFor(Function() Form.NTextContent.Text <> "正在获取中...")
                Assert.StartsWith("出现异常:", Form.NTextContent.Text)
            End Sub)
    End Sub
End Class
