Imports System.IO
Imports Nevron
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Presentation
Imports System.Net

Public Class FormUpdata

    ''' <summary>
    ''' Worker thread that runs DownAppUpdata, so the form stays responsive while it polls the
    ''' downloads and sleeps.
    ''' </summary>
    Private Upder As Threading.Thread
    ''' <summary>
    ''' The delegate types let the worker thread update labels, the button and progress bars through
    ''' Invoke, which runs the update on the form's own thread.
    ''' </summary>
    Private Delegate Sub MyDeleg(ByVal sLabel As Label, ByVal TextContent As String)
    Private Delegate Sub ButtonDeleg(ByVal sProgress As NButton, ByVal sBool As Boolean)
    Private Delegate Sub pDeleg(ByVal sProgress As NProgressBar, ByVal sValue As Integer)
    Private Delegate Sub npDeleg(ByVal sProgress As NProgressBar, ByVal sValue As Integer)
    ''' <summary>
    ''' Set by the worker once it finds a newer version. TimerShowNew, on the form's thread, watches
    ''' this flag to start the updater download.
    ''' </summary>
    Private Launchloader As Boolean = False
    ''' <summary>
    ''' Set only by the completion handler, and only for the download tagged "updata". The worker
    ''' waits on it before moving updata.tmp into place.
    ''' </summary>
    Private DownLoadComplete As Boolean = False
    ' A failed download, reported to the updating thread so that it ends in its Catch.
    Private DownloadError As Exception = Nothing


#Region "FormLoad"
    ''' <summary>
    ''' Shows the current four-part version, then starts the check on the worker thread. It also
    ''' starts the timer that waits for Launchloader.
    ''' </summary>
    Private Sub FormUpdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LabelvNow.Text += My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & _
My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString
        Upder = New Threading.Thread(AddressOf DownAppUpdata)
        ' A check still waiting when the program exits does not keep it running.
        Upder.IsBackground = True
        Upder.Start()
        Me.TimerShowNew.Enabled = True
    End Sub
#End Region

#Region "Button"
    ''' <summary>
    ''' Only hides the form; the worker keeps running. The menu item is shown so the window can be
    ''' brought back.
    ''' </summary>
    Private Sub ButtonBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBackground.Click
        MainForm.MenuNShowUpdata.Visible = True
        Me.Visible = False
        ShowBallon("更新程序正在后台运行", "Background Updata", 3000, ToolTipIcon.Info)
    End Sub
#End Region

#Region "DownLoading"
    ''' <summary>
    ''' Downloads the news file to IsNew.tmp and waits for it by polling IsBusy, then renames it to
    ''' "What is new.txt". If the version on its first line is newer, it gathers the notes and waits
    ''' for the updater that the timer downloads. It then installs that updater as Uleupdata.exe and
    ''' enables ButtonUpdata. Any thrown error ends in the Catch.
    ''' </summary>
    Private Sub DownAppUpdata()
        System.Threading.Thread.Sleep(500)
        Dim MyDelegSub As New MyDeleg(AddressOf ThreadLabel)
        Dim ProgressDeleg As New npDeleg(AddressOf ProgressSub)
        Dim NButtonDel As New ButtonDeleg(AddressOf NButtonSub)
        Try
            Dim NewsURI As New Uri(My.Settings.NewsURI)
            Me.LabelTotal.Invoke(MyDelegSub, LabelTotal, "总体进度: 1/4")
            ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, 10)
            Me.LabelDownloading.Invoke(MyDelegSub, LabelDownloading, "正在获取更新信息...")
            wDownloader.DownloadFileAsync(NewsURI, My.Application.Info.DirectoryPath & "\IsNew.tmp")
            While wDownloader.IsBusy = True
                System.Threading.Thread.Sleep(500)
            End While
            ' The completion handler stores a failed download here, so the failure surfaces as an
            ' exception on this thread.
            If DownloadError IsNot Nothing Then Throw DownloadError
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\What is new.txt") Then
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\What is new.txt")
            End If
            Me.LabelDownloading.Invoke(MyDelegSub, LabelDownloading, "正在检查需要更新的组件...")
            Me.LabelTotal.Invoke(MyDelegSub, LabelTotal, "总体进度: 2/4")
            ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, 30)

            System.IO.File.Move(My.Application.Info.DirectoryPath & "\IsNew.tmp", My.Application.Info.DirectoryPath & "\What is new.txt")
            ' The first line is expected to be "@=" followed by a version, the same form as
            ' StrMatch. Substring(2) strips that prefix.
            Dim srReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\What is new.txt", System.Text.Encoding.Default)
            Dim StrLine As String = srReader.ReadLine
            Dim StrContent As String = ""
            Dim StrMatch As String = "@=" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & _
My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString
            ' Compared part by part as numbers, so 1.10 is newer than 1.9.
            If New Version(StrLine.Substring(2)) > My.Application.Info.Version Then
                Me.LabelDownloading.Invoke(MyDelegSub, LabelDownloading, "正在下载更新程序...")
                Me.LabelTotal.Invoke(MyDelegSub, LabelTotal, "总体进度: 3/4")

                ' Hands off to TimerShowNew_Tick, which starts the updater download while this
                ' thread goes on reading the notes.
                Launchloader = True
                StrContent = StrLine & vbNewLine
                StrLine = srReader.ReadLine
                While StrLine <> StrMatch And StrLine <> ""
                    StrContent += StrLine & vbNewLine
                    StrLine = srReader.ReadLine
                    ' A single blank line is skipped. Two blank lines in a row end the notes.
                    If StrLine = "" Then StrLine = srReader.ReadLine
                End While
                srReader.Close()
                Me.LabelwNew.Invoke(MyDelegSub, LabelwNew, StrContent)
                ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, 50)

                While Not DownLoadComplete
                    System.Threading.Thread.Sleep(500)
                    If DownloadError IsNot Nothing Then Throw DownloadError
                End While
                ' A running copy of the old updater is ended and its file deleted, so the move
                ' below does not collide with it.
                If SeekProcess("Uleupdata.exe") = True Then EndProcess("Uleupdata.exe")
                If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Uleupdata.exe") Then System.IO.File.Delete(My.Application.Info.DirectoryPath & "\Uleupdata.exe")
                System.IO.File.Move(My.Application.Info.DirectoryPath & "\updata.tmp", My.Application.Info.DirectoryPath & "\Uleupdata.exe")

                ' The button is enabled only after Uleupdata.exe is in place, so
                ' ButtonUpdata_Click always finds the file.
                ButtonUpdata.Invoke(NButtonDel, ButtonUpdata, True)
                ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, 100)
            Else
                srReader.Close()
                Me.LabelDownloading.Invoke(MyDelegSub, LabelDownloading, "您的软件已经是最新版本,不需要升级")
                Me.LabelTotal.Invoke(MyDelegSub, LabelTotal, "总体进度: 完成")
                ProgressDownloader.Invoke(ProgressDeleg, ProgressDownloader, 100)
                ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, 100)

            End If
        Catch ex As Exception
            Me.LabelTotal.Invoke(MyDelegSub, LabelTotal, "更新失败")
            OLog("更新失败:" & vbCrLf & ex.Message)
        End Try
    End Sub
#End Region
   

#Region "LabelUp"
    Private Sub ThreadLabel(ByVal sLabel As Label, ByVal TextContent As String)
        sLabel.Text = TextContent
    End Sub

#End Region

#Region "DownloaderUp"
    ''' <summary>
    ''' Both downloads raise this event. Only the updater download, tagged "updata" in
    ''' TimerShowNew_Tick, sets DownLoadComplete. An error from either download is stored for the
    ''' worker to rethrow.
    ''' </summary>
    Private Sub Downloader_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles wDownloader.DownloadFileCompleted
        If e.Error Is Nothing AndAlso Object.Equals(e.UserState, "updata") Then
            DownLoadComplete = True
        End If
        If e.Error IsNot Nothing Then DownloadError = e.Error
    End Sub


    Private Sub wDownloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles wDownloader.DownloadProgressChanged

        Dim ProgressDeleg As New npDeleg(AddressOf ProgressSub)
        Me.ProgressDownloader.Invoke(ProgressDeleg, ProgressDownloader, e.ProgressPercentage)
        ' Nudges the total bar by 10 for each event in these bands, up to a cap. Starting from 50
        ' after the notes are shown, an event at 45% raises it to 60. A later event at 65% raises
        ' it to 70, and further events change nothing. A value of exactly 30, 60 or 100 matches
        ' neither band.
        If e.ProgressPercentage > 30 And e.ProgressPercentage < 60 And Me.ProgressTotal.Properties.Value < 60 Then
            Me.ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, ProgressTotal.Properties.Value + 10)
        ElseIf e.ProgressPercentage > 60 And e.ProgressPercentage < 100 And Me.ProgressTotal.Properties.Value < 70 Then
            Me.ProgressTotal.Invoke(ProgressDeleg, ProgressTotal, ProgressTotal.Properties.Value + 10)
        End If
    End Sub
#End Region

#Region "ProgressBarAdd"
    Private Sub ProgressSub(ByVal sProgress As ProgressBar, ByVal sValue As Integer)
        sProgress.Value = sValue
    End Sub

    Private Sub NButtonSub(ByVal sButton As NButton, ByVal sBool As Boolean)
        sButton.Enabled = sBool
    End Sub

    ''' <summary>
    ''' This overload is the one npDeleg binds to, because it matches the NProgressBar signature.
    ''' </summary>
    Private Sub ProgressSub(ByVal sProgress As NProgressBar, ByVal sValue As Integer)
        sProgress.Properties.Value = sValue
    End Sub
#End Region

#Region "Countdown"
    Private Sub TimerShowNew_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowNew.Tick
        ' The check runs on every tick until the worker sets Launchloader. The timer is then
        ' disabled, so the updater download starts once. The "updata" token is what the completion
        ' handler matches.
        If Launchloader Then
            Dim UpdaterURI As New Uri(My.Settings.upAppURI)
            wDownloader.DownloadFileAsync(UpdaterURI, My.Application.Info.DirectoryPath & "\updata.tmp", "updata")
            TimerShowNew.Enabled = False
        End If
    End Sub
#End Region

#Region "Button"
    Private Sub ButtonUpdata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUpdata.Click
        ' Launches the updater installed by DownAppUpdata, then exits the main program.
        Shell(My.Application.Info.DirectoryPath & "\Uleupdata.exe", AppWinStyle.NormalFocus)
        LabelDownloading.Text = "正在退出主程序以开始更新..."
        AppExit()
    End Sub
#End Region
End Class
