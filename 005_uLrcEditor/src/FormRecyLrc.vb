''' <summary>
''' ListRecyID is docked left at 110 pixels; ListRecyContent fills the remaining width.
''' </summary>
Public Class FormRecyLrc

    Private Sub FormDeletedLrc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ListDeledLrc_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

End Class
