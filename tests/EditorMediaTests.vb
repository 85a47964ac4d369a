Imports System.Reflection
Imports uLrcEditor
Imports WMPLib

''' <summary>
''' The media tests share the same single editor window as the other "Editor" tests.
''' </summary>
<Collection("Editor")>
Public Class EditorMediaTests
    Inherits EditorTestBase

    Public Sub New(ByVal started As EditorFixture)
        MyBase.New(started)
    End Sub

    ''' <summary>A silent WAV file of the given length: 8000 one-byte samples a second.</summary>
    Private Shared Function Wave(ByVal seconds As Integer) As String
        Dim file As String = Path.Combine(NewFolder(), "song.wav")
        Using writer As New BinaryWriter(IO.File.Create(file))
            writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            ' The RIFF size counts the 36 header bytes after this field plus the data; 4 seconds
            ' gives 36 + 32000 = 32036.
            writer.Write(36 + 8000 * seconds)
            writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt chunk is 16 bytes: format 1 (PCM) and 1 channel come next.
            writer.Write(16)
            writer.Write(New Short() {1, 1}.SelectMany(AddressOf BitConverter.GetBytes).ToArray)
            writer.Write(8000)
            ' The byte rate equals the sample rate, since each sample is a single byte on a single
            ' channel.
            writer.Write(8000)
            ' Block align is 1 byte and there are 8 bits per sample.
            writer.Write(New Short() {1, 8}.SelectMany(AddressOf BitConverter.GetBytes).ToArray)
            writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            writer.Write(8000 * seconds)
            ' For unsigned 8-bit PCM, 128 is the midpoint, so every sample is silence.
            writer.Write(Enumerable.Repeat(CByte(128), 8000 * seconds).ToArray)
        End Using
        Return file
    End Function

    Private Shared Sub Scroll(ByVal bar As TrackBar, ByVal value As Integer)
        bar.Value = value
        ' Setting Value alone does not raise Scroll. OnScroll is protected, so reflection raises
        ' it as a drag on the bar would.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Position() As Double
        ' The player reports its position in seconds.
        Return Editor.MediaPlayer.Ctlcontrols.currentPosition
    End Function

    <Fact>
    Public Sub ChosenMediaPlaysPausesSeeksAndStops()
        Dim media As String = Wave(4)
        Run(Sub()
                ShowTab(Editor.NDockingMedia)
                ' The file is set up for the open-media dialog before Browse runs, so the box ends
                ' up holding its path.
                Choose(Editor.OpenMedia, media)
                Editor.NButtonMediaBrowse.PerformClick()
                Assert.Equal(media, Editor.TextMedia.Text)
                Click(Editor.BarPlay)
                Assert.Equal(WMPPlayState.wmppsPlaying, Editor.MediaPlayer.playState)
                Pause(600)
                ' After 0.6 s of a 4 s file, about 15 would be reached; the range allows for
                ' start-up delay.
                Assert.InRange(Editor.ProgressMedia.Properties.Value, 5, 40)
                Assert.NotEqual("00:00.00", Editor.BarTimeShow.Properties.Text)
                Click(Editor.BarPause)
                Dim paused As Double = Position()
                Pause(300)
                ' A paused player keeps the same position across 300 ms.
                Assert.Equal(paused, Position)
                Scroll(Editor.TrackProgress, 50)
                ' Scrolling to 50 on the progress bar seeks to half of the 4 s file, checked to
                ' one decimal place.
                Assert.Equal(2.0, Position, 1)
                Click(Editor.BarPlay)
                Assert.Equal(WMPPlayState.wmppsPlaying, Editor.MediaPlayer.playState)
                ' Play resumes from the seek point rather than from the start.
                Assert.InRange(Position, 2.0, 2.5)
                Click(Editor.BarStop)
                Assert.Equal(WMPPlayState.wmppsStopped, Editor.MediaPlayer.playState)
                ' Stopping resets the clock display to zero.
                Assert.Equal("00:00.00", Editor.BarTimeShow.Properties.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub VolumeMuteAndABRepeat()
        Dim media As String = Wave(4)
        Run(Sub()
                ShowTab(Editor.NDockingMedia)
                Editor.TextMedia.Text = media
                Click(Editor.BarPlay)
                Scroll(Editor.TrackBarVolume, 30)
                Assert.Equal(30, Editor.MediaPlayer.settings.volume)
                Editor.NButtonSilence.PerformClick()
                ' Mute sets the volume to 0, and the second press brings back the 30 set before
                ' it.
                Assert.Equal(0, Editor.MediaPlayer.settings.volume)
                Editor.NButtonSilence.PerformClick()
                Assert.Equal(30, Editor.MediaPlayer.settings.volume)
                Editor.MediaPlayer.Ctlcontrols.currentPosition = 1.0
                Click(Editor.BarReA)
                Editor.MediaPlayer.Ctlcontrols.currentPosition = 1.5
                Click(Editor.BarReB)
                Pause(900)
                ' With A at 1.0 and B at 1.5, plain play would be near 2.4 after 0.9 s. Staying
                ' between 1.0 and 2.0 shows the player jumping back to A.
                Assert.InRange(Position, 1.0, 2.0)
                Click(Editor.BarStop)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlaybackSelectsTheLineWhoseTimeHasCome()
        Dim media As String = Wave(4)
        Run(Sub()
                Open("[00:00.20]first", "[00:00.60]second", "[00:03.00]third")
                Editor.MenuAutoSelect.Checked = True
                Editor.TextMedia.Text = media
                Click(Editor.BarPlay)
                Pause(1200)
                ' At about 1.2 s the 00:00.60 line is the latest one reached, and 00:03.00 is
                ' still ahead, so index 1 is selected.
                Assert.Equal(1, Editor.ListTimeLine.SelectedIndex)
                Click(Editor.BarStop)
            End Sub)
    End Sub

    <Fact>
    Public Sub StampingAddsTheTimeWithTheNextReadyLineUntilTheTrialLimit()
        ' A 30 s file keeps playing through all the stamping clicks below.
        Dim media As String = Wave(30)
        Run(Sub()
                Click(Editor.sMenuNew)
                Click(Editor.BarCleanReady)
                For Each line As String In {"r1", "r2", "r3"}
                    Editor.NListReady.Items.Add(line)
                Next
                Editor.TextMedia.Text = media
                Click(Editor.BarPlay)
                Pause(1000)
                For i As Integer = 1 To 4
                    Click(Editor.BarTimeShow)
                Next
                ' Rows.Skip(1) passes over the row the new document starts with. The fourth stamp,
                ' made after the three ready lines run out, gets a single space.
                Assert.Equal({"r1", "r2", "r3", " "}, Rows.Skip(1).Select(Function(row) row.Split("|"c)(1)))
                ' Every stamped time must pass the same format check as a typed time.
                Assert.All(Rows.Skip(1), Sub(row) Assert.Equal("OK", CheckTime(row.Split("|"c)(0))))
                Messages.Clear()
                For i As Integer = 1 To 18
                    Click(Editor.BarTimeShow)
                Next
                Assert.Equal({"您为非注册用户,每次启动程序仅能使用15次此功能"}, Messages)
                ' Of the 22 stamping clicks, 21 add a row next to the starting one, and the single
                ' message above comes in place of a further row.
                Assert.Equal(1 + 21, Editor.ListTimeLine.Items.Count)
                Click(Editor.BarStop)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayingWithoutMusicRunsTheClock()
        Run(Sub()
                Click(Editor.BarPlayNoMusic)
                Click(Editor.BarPlay)
                Pause(500)
                Assert.NotEqual("00:00.00", Editor.BarTimeShow.Properties.Text)
                Click(Editor.BarPause)
                ' Pausing the clock also stops its timer.
                Assert.False(Editor.TimerPlayNoMusic.Enabled)
                Click(Editor.BarStop)
                Click(Editor.BarPlayNoMusic)
                ' Turning the no-music mode off after a stop clears the clock-play flag.
                Assert.False(IsClockPlay)
            End Sub)
    End Sub

    <Fact>
    Public Sub MediaInfoReadsGuessesAndUsesTheTag()
        Dim media As String = Path.Combine(NewFolder(), "tagged.mp3")
        ID3RenamerTests.WriteMp3(media, "Song", "Singer", "Album", "2008")
        ' The file is open in another player meanwhile.
        Using player As New FileStream(media, FileMode.Open, FileAccess.Read, FileShare.Read)
            Run(Sub()
                    Editor.TextMedia.Text = media
                    Editor.cMenuReadMediaInfo.PerformClick()
                    Dim info As FormMediaInfo = uLrcEditor.My.MyProject.Forms.FormMediaInfo
                    ' The info window reads all four values from the tag of a file that another
                    ' stream holds open for reading.
                    Assert.Equal({"Song", "Singer", "Album", "2008"}, {info.TextMusicName.Text, info.TextMusicArtist.Text, info.TextMusicAlbum.Text, info.TextMusicYear.Text})
                    info.TextMusicName.Text = ""
                    info.TextMusicArtist.Text = ""
                    ' Guess refills the cleared name and artist with the tag's "Song" and
                    ' "Singer".
                    info.NButtonGuess.PerformClick()
                    Assert.Equal({"Song", "Singer"}, {info.TextMusicName.Text, info.TextMusicArtist.Text})
                    info.NButtonUseTi.PerformClick()
                    Assert.Equal("Song", Editor.TextTi.Text)
                    info.Close()
                    Editor.cMenuCopyMedia.PerformClick()
                    ' Copying the media puts a file-drop list holding only that path on the
                    ' clipboard.
                    Assert.Equal({media}, Clipboard.GetFileDropList.Cast(Of String))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AutoSaveSavesAfterTheSetMinutes()
        Run(Sub()
                Dim file As String = Open("[al:Old]", "[00:01.00]one")
                Editor.TextAl.Text = "Saved by itself"
                uLrcEditor.My.Settings.AutoSaveTime = 1
                ' Starting the seconds count at 59 against a one-minute setting lets the save come
                ' soon, without a full minute of waiting.
                AutoSaveSec = 59
                Editor.TimerAutoSave.Enabled = True
                WaitFor(Function() IO.File.ReadAllText(file).Contains("[al:Saved by itself]"))
                ' An auto-save time of 0 makes the timer switch itself off, which the next wait
                ' checks.
                uLrcEditor.My.Settings.AutoSaveTime = 0
                WaitFor(Function() Not Editor.TimerAutoSave.Enabled)
            End Sub)
    End Sub
End Class
