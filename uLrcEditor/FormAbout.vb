Imports SaVersion

''' <summary>
''' Fills labels from the application's assembly version and from the RegTo and VersionStyle values
''' of a new SaVersion.NVersion when loaded; OK closes the form.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelVersion.Text = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString
        LabelBuild.Text = My.Application.Info.Version.Revision.ToString

        Dim ver As New SaVersion.NVersion
        LabelRegTo.Text = ver.RegTo
        LabelLicense.Text = ver.VersionStyle
    End Sub

    Private Sub NButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButtonOK.Click
        Me.Close()
    End Sub
End Class
