Imports NorbeRen

Public Class NorbeRenTests

    <Fact>
    Public Sub StepsOneTipEachWayWrapsAroundAndKeepsTheNextTipAndNeverShowAgain()
        Dim tips As String = Path.Combine(NewFolder(), "tips.sdt")
        ' Tips are separated by blank lines, so there are three tips, and the second spans two
        ' lines.
        File.WriteAllText(tips, "first" & vbCrLf & vbCrLf & "second" & vbCrLf & "more" & vbCrLf & vbCrLf & "third" & vbCrLf)
        Run(Sub()
                NorbeRen.My.Settings.TipPath = tips
                ' A Count of 0 opens on the first tip.
                NorbeRen.My.Settings.Count = 0
                Dim form As NorbeRen.MainForm = NorbeRen.My.MyProject.Forms.MainForm
                form.Show()
                Assert.Equal("first" & Environment.NewLine, form.TextShowTip.Text)
                form.ButtonNext.PerformClick()
                Assert.Equal("second" & Environment.NewLine & "more" & Environment.NewLine, form.TextShowTip.Text)
                form.ButtonPrevious.PerformClick()
                Assert.Equal("first" & Environment.NewLine, form.TextShowTip.Text)
                ' Previous from the first tip wraps to the last, and Next from the last wraps back
                ' to the first.
                form.ButtonPrevious.PerformClick()
                Assert.Equal("third" & Environment.NewLine, form.TextShowTip.Text)
                form.ButtonNext.PerformClick()
                Assert.Equal("first" & Environment.NewLine, form.TextShowTip.Text)
                form.CheckNeverShow.Checked = True
                form.ButtonCLose.PerformClick()
                Assert.False(form.Visible)
                ' Saving and then reading a new MySettings shows what persists. The last tip shown
                ' was tip 0, so Count is 1.
                NorbeRen.My.Settings.Save()
                ' What the next start reads: it ends at once when NoShow is set, or opens on the tip
                ' after the last one shown.
                Dim nextStart As New NorbeRen.My.MySettings
                Assert.True(nextStart.NoShow)
                Assert.Equal(1, nextStart.Count)
                Assert.Equal(tips, nextStart.TipPath)
                ' NoShow is cleared and saved again so later runs still see the form.
                NorbeRen.My.Settings.NoShow = False
                NorbeRen.My.Settings.Save()
            End Sub)
    End Sub
End Class
