''' <summary>
''' Shows one tip at a time, using the saved Count setting as the position. Load reads the tips and
''' restores that position, and the Previous and Next buttons step it, save it and let ShowTip wrap
''' it.
''' </summary>
Public Class MainForm

    Private Sub ButtonCLose_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ButtonCLose.Click

        Me.Close()

    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Settings.NoShow = True Then
            ' Kill ends the process at once, before any tip is read or the form appears.
            Process.GetCurrentProcess.Kill()
        End If

        ' ReadTip must fill the list before ShowTip runs; if no tips were read, ShowTip ends the
        ' application.
        ReadTip()
        ShowTip(My.Settings.Count)
        TextShowTip.Select(0, 0)


    End Sub

    ' Advanced when the window closes, so the next start opens on the tip after the last one
    ' shown; saved on exit.
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Count += 1
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        My.Settings.Count -= 1
        My.Settings.Save()
        ShowTip(My.Settings.Count)
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        My.Settings.Count += 1
        My.Settings.Save()
        ShowTip(My.Settings.Count)
    End Sub


End Class
