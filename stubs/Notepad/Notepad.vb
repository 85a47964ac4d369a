' Stand-in for Notepad, the system text editor that the editor's tool bar 编辑 runs as
' Plugin\Editor.exe on the lyric file: one text box shows the file named on the command line, and
' a changed text is written back to the file when the window closes.
Module Notepad
    Sub Main(ByVal args As String())
        Dim file As String = args(0)
        Dim original As String = IO.File.ReadAllText(file)
        Dim box As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = original}
        Dim window As New Form With {.Text = IO.Path.GetFileName(file) & " - 记事本", .ClientSize = New Size(600, 400)}
        window.Controls.Add(box)
        AddHandler window.FormClosed, Sub(sender, e)
                                          If box.Text <> original Then IO.File.WriteAllText(file, box.Text)
                                      End Sub
        Application.Run(window)
    End Sub
End Module
