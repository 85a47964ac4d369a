''' <summary>
''' ListRecyID is docked left at 110 pixels; ListRecyContent fills the remaining width.
''' </summary>
Public Class FormRecyLrc

    Private Sub FormRecyLrc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the lines that DeleteItem kept in the recovery panel, numbered from 1.
        For i As Integer = 0 To MainForm.NListRecovery.Items.Count - 1
            ListRecyID.Items.Add((i + 1).ToString)
            ListRecyContent.Items.Add(MainForm.NListRecovery.Items(i).Text)
        Next
    End Sub

    Private Sub ListDeledLrc_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

End Class
