Public Class FormSetting

    Private Sub FormSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PropertySettings.SelectedObject = My.Settings
    End Sub

    Private Sub NButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonOK.Click
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub NButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonCancel.Click
        ' The grid edits My.Settings directly, so the saved values are read back and shown.
        My.Settings.Reload()
        Me.PropertySettings.Refresh()
        Me.Close()
    End Sub
End Class
