''' <summary>
''' Dialog that loads the lyric line selected in MainForm.ListLyric into a text box, and on OK
''' passes the edited text and that index to BreakInsert; Cancel just closes.
''' </summary>
Public Class FormMsgBox

    Private Sub FormMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needs a line to be selected in MainForm.ListLyric when the form loads, because
        ' SelectedIndex is used directly as the item index.
        Me.NTextOrginLrc.Text = MainForm.ListLyric.Items(MainForm.ListLyric.SelectedIndex).Text

    End Sub

    Private Sub NButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub NButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonOK.Click
        ' The index is read again here, so it refers to whatever line is selected when OK is
        ' clicked.
        BreakInsert(Me.NTextOrginLrc.Text, MainForm.ListLyric.SelectedIndex)
        Me.Close()
    End Sub
End Class
