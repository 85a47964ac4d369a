' Stand-in for the Windows Media Player ActiveX control: a device stand-in that plays silently.
' Setting URL to an existing file starts playing; the position advances with the clock while
' playing and can be set; a WAV (RIFF) file's duration comes from its header (other files have
' none); at the end of the media it stops.
Imports System.ComponentModel
Imports System.IO

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

End Namespace

Namespace AxWMPLib

    Public Class WMPSettings
        Public Property volume As Integer = 50
    End Class

    Public Class WMPMedia
        Public Property duration As Double
    End Class

    Public Class WMPControls
        Private ReadOnly Player As AxWindowsMediaPlayer
        ' Position at the moment of the last start, pause or seek, and when that was.
        Private BasePosition As Double
        Private BaseTime As DateTime

        Friend Sub New(ByVal player As AxWindowsMediaPlayer)
            Me.Player = player
        End Sub

        Public Property currentPosition As Double
            Get
                Dim position As Double = BasePosition
                If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then position += (DateTime.Now - BaseTime).TotalSeconds
                If Player.currentMedia.duration > 0 And position >= Player.currentMedia.duration And Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                    ' The end of the media stops playing.
                    Player.playState = WMPLib.WMPPlayState.wmppsStopped
                    BasePosition = 0
                    Return 0
                End If
                Return position
            End Get
            Set(ByVal value As Double)
                BasePosition = Math.Max(0, value)
                BaseTime = DateTime.Now
            End Set
        End Property

        Public Sub play()
            If Player.URL = "" Then Exit Sub
            BaseTime = DateTime.Now
            Player.playState = WMPLib.WMPPlayState.wmppsPlaying
        End Sub

        Public Sub pause()
            If Player.playState <> WMPLib.WMPPlayState.wmppsPlaying Then Exit Sub
            BasePosition = currentPosition
            If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then Player.playState = WMPLib.WMPPlayState.wmppsPaused
        End Sub

        Public Sub [stop]()
            BasePosition = 0
            If Player.URL <> "" Then Player.playState = WMPLib.WMPPlayState.wmppsStopped
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private URLField As String = ""

        Public Sub New()
            Ctlcontrols = New WMPControls(Me)
        End Sub

        Public ReadOnly Property Ctlcontrols As WMPControls
        Public ReadOnly Property settings As New WMPSettings
        Public Property currentMedia As New WMPMedia
        Public Property playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Public Property OcxState As AxHost.State

        ''' <summary>Opening an existing file starts playing it from the beginning.</summary>
        Public Property URL As String
            Get
                Return URLField
            End Get
            Set(ByVal value As String)
                URLField = value
                Ctlcontrols.stop()
                playState = WMPLib.WMPPlayState.wmppsUndefined
                currentMedia = New WMPMedia
                If value <> "" AndAlso File.Exists(value) Then
                    currentMedia.duration = WaveDuration(value)
                    Ctlcontrols.play()
                End If
            End Set
        End Property

        ''' <summary>Seconds of sound in a RIFF WAVE file: data size over byte rate; 0 for other files.</summary>
        Private Shared Function WaveDuration(ByVal path As String) As Double
            Using reader As New BinaryReader(File.OpenRead(path))
                If reader.BaseStream.Length < 12 Then Return 0
                If New String(reader.ReadChars(4)) <> "RIFF" Then Return 0
                reader.ReadInt32()
                If New String(reader.ReadChars(4)) <> "WAVE" Then Return 0
                Dim byteRate As Integer = 0
                While reader.BaseStream.Position + 8 <= reader.BaseStream.Length
                    Dim chunk As String = New String(reader.ReadChars(4))
                    Dim size As Integer = reader.ReadInt32()
                    If chunk = "fmt " Then
                        reader.ReadBytes(8)
                        byteRate = reader.ReadInt32()
                        reader.ReadBytes(size - 12)
                    ElseIf chunk = "data" Then
                        Return If(byteRate > 0, size / byteRate, 0)
                    Else
                        reader.ReadBytes(size)
                    End If
                End While
            End Using
            Return 0
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
