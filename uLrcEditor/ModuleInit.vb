' Starts the editor and handles its shutdown. InitLoad builds a timestamped log file path and
' picks the text encoding and skin. It then sets the window title, loads the lyric and recent
' files, sizes the undo store, and hides menu entries for plugin programs that are absent. Any
' exception inside InitLoad is logged, and the steps after it are skipped. SeekProcess, EndProcess
' and AppExit each scan the running processes by name, ignoring case. AppExit runs once, stops the
' DailyTip process that InitLoad may launch, removes the tray icon and exits.
Imports System.IO, SaVersion
Module ModuleInit
    ''' <summary>
    ''' This starts as the folder path with a trailing backslash. InitLoad appends the file name to
    ''' it, so a second InitLoad call would append a second name.
    ''' </summary>
    Public LogFile As String = My.Application.Info.DirectoryPath + "\Log\" '声明log文件路径位置
    Public ErrorFlag As Integer = 0 '初始化时所用
    ''' <summary>
    ''' AppExit sets this flag so that it runs only once.
    ''' </summary>
    Private Exited As Boolean = False
    Public Sub InitLoad()   '软件初始载入
        Try
            Dim NVer As New NVersion
            ' Now.ToString follows the current culture. A time such as 10:30:05 becomes 10.30.05
            ' after the replacements below.
            Dim sName As String = Now.ToString    '取得系统时间
            Dim Path As String
            sName = sName.Replace(":", ".")     '把文件名中不能带的":'使用"."
            ' Nor "/", which dates such as 12/15/2026 contain.
            sName = sName.Replace("/", "-")

            ' The folder LogFile names, under the program's folder.
            If Not Directory.Exists(LogFile) Then
                Directory.CreateDirectory(LogFile)   '没有Log目录就创建
            End If
            LogFile = LogFile + sName + ".ulog" '记录一个log文件
            OLog("创建Log文件完毕")
            ' A value outside 0 to 3 matches no branch, so UseCode keeps its previous value.
            If My.Settings.TextEncode = 0 Then
                UseCode = System.Text.Encoding.Default
            ElseIf My.Settings.TextEncode = 1 Then
                UseCode = System.Text.Encoding.ASCII
            ElseIf My.Settings.TextEncode = 2 Then
                UseCode = System.Text.Encoding.Unicode
            ElseIf My.Settings.TextEncode = 3 Then
                UseCode = System.Text.Encoding.UTF8
            End If
            LoadSkin(My.Settings.SkinName)

            ' An internal edition shows Major.Minor.Build and then VersionStyle. For version 2.1.3
            ' the title gains " 2.1.3". Other editions show EditionName instead of the number.
            If NVer.InterEdition Then
                MainForm.Text = MainForm.Text + " " + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
                MainForm.Text = MainForm.Text + " " + NVer.VersionStyle
            Else
                MainForm.Text = MainForm.Text + " " + NVer.EditionName
                MainForm.Text = MainForm.Text + " " + NVer.VersionStyle
            End If
            If NVer.IsDeveloper = True Then
                MainForm.Text = MainForm.Text + " Developer"
                MainForm.MediaPlayer.Visible = True
            Else
                MainForm.NDockingMediaDep.PrefferedState = Nevron.UI.WinForm.Docking.DockState.Hidden
            End If
            OLog("开始读外部取配置文件")
            ReadLrcFileName()   '读歌词文件名
            RefreshLyric()      '读歌词
            LoadLateFile()      '最近的文件
            ' ReDim with bound n gives n + 1 slots and drops any earlier undo entries. A
            ' MaxUndoTimes of 20 gives indexes 0 to 20.
            ReDim DoSaving(My.Settings.MaxUndoTimes)    '重置可撤销次数
            OLog("初始化最大撤销次数:" + My.Settings.MaxUndoTimes.ToString)
            Combination()       '设置文件关联
            MainForm.NotifyShow.Visible = True   '显示托盘图标
            '初始化声音大小
            MainForm.TrackBarVolume.Value = My.Settings.DefaultVolume
            '使用自动存储功能
            OLog("配置自动存储功能" + System.Environment.NewLine + "自动存储时间:" + My.Settings.AutoSaveTime.ToString + "分钟")
            ' This only switches the timer on; zero or a negative value leaves its designer state
            ' unchanged.
            If My.Settings.AutoSaveTime > 0 Then
                MainForm.TimerAutoSave.Enabled = True
            End If
            ' LrcTool is looked for under Tools, and the other plugins under Plugin. A missing
            ' LyricManager stays visible but disabled, while each of the others is hidden.
            Path = My.Application.Info.DirectoryPath + "\Tools\LrcTool.exe"  '检测插件安装情况,插件缺失就把菜单隐藏
            If Not File.Exists(Path) Then
                MainForm.iPlugTimeTool.Properties.Visible = False
                OLog("检测到插件:LrcTool")
            End If
            Path = My.Application.Info.DirectoryPath + "\Plugin\LyricManager.exe"
            If Not File.Exists(Path) Then
                MainForm.iPlugLyricManager.Enabled = False
                OLog("检测到插件:LyricManager")
            End If
            Path = My.Application.Info.DirectoryPath + "\Plugin\LrcConverter.exe"
            If Not File.Exists(Path) Then
                MainForm.iPlugLrcConverter.Properties.Visible = False
                OLog("检测到插件:LrcConverter")
            End If

            Path = My.Application.Info.DirectoryPath + "\Plugin\ID3Renamer.exe"
            If Not File.Exists(Path) Then
                MainForm.iPluginID3Renamer.Properties.Visible = False
                OLog("检测到插件:ID3Renamer")
            End If

            Path = My.Application.Info.DirectoryPath + "\Plugin\WebLrcLoader.exe"
            If Not File.Exists(Path) Then
                MainForm.iPluginWebLoader.Properties.Visible = False
                OLog("检测到插件:WebLrcLoader")
            End If

            If File.Exists(My.Application.Info.DirectoryPath + "\DailyTip.exe") Then
                ' Wait is False, so startup continues at once; AppExit later kills the process
                ' named dailytip.
                Shell(My.Application.Info.DirectoryPath + "\DailyTip.exe", AppWinStyle.NormalFocus, False, -1)
            End If

            ' File.Copy throws if the source file or the Tools folder is absent. The Catch below
            ' logs that.
            If Not File.Exists(My.Application.Info.DirectoryPath + "\Tools\Nevron.Presentation.dll") Then
                File.Copy(My.Application.Info.DirectoryPath + "\Nevron.Presentation.dll", My.Application.Info.DirectoryPath + "\Tools\Nevron.Presentation.dll")
            End If

            If Not File.Exists(My.Application.Info.DirectoryPath + "\Tools\Nevron.System.dll") Then
                File.Copy(My.Application.Info.DirectoryPath + "\Nevron.System.dll", My.Application.Info.DirectoryPath + "\Tools\Nevron.System.dll")
            End If
        Catch ex As Exception
            OLog(ex.Message)
        End Try
    End Sub

    Private Sub LoadLateFile()
        ' This relative path resolves against the current working directory, not the program
        ' folder used elsewhere.
        Dim LFile As String = "LateFile.uli"
        Dim NowCount As Integer
        Dim TReader As StreamReader
        Dim LStr As String
        Try
            If File.Exists(LFile) Then
                TReader = New StreamReader(LFile, System.Text.Encoding.Default)
                LStr = TReader.ReadLine
                NowCount = 0
                ' At end of file ReadLine returns Nothing, which VB treats as equal to "". So the
                ' loop stops at the first empty line or at end of file.
                While LStr <> ""
                    LatePath(NowCount) = LStr
                    MainForm.MenuLatest.Properties.Visible = True
                    Select Case NowCount
                        Case 0
                            MainForm.nMenuLate1.Properties.Text = LStr
                            MainForm.nMenuLate1.Properties.Visible = True
                        Case 1
                            MainForm.nMenuLate2.Properties.Text = LStr
                            MainForm.nMenuLate2.Properties.Visible = True
                        Case 2
                            MainForm.nMenuLate3.Properties.Text = LStr
                            MainForm.nMenuLate3.Properties.Visible = True
                        Case 3
                            MainForm.nMenuLate4.Properties.Text = LStr
                            MainForm.nMenuLate4.Properties.Visible = True
                        Case 4
                            MainForm.nMenuLate5.Properties.Text = LStr
                            MainForm.nMenuLate5.Properties.Visible = True
                    End Select
                    LStr = TReader.ReadLine
                    NowCount += 1
                End While
                TReader.Close()
            End If
        Catch ex As Exception
            OLog("读取最近的文件时发生错误:" + ex.Message)
        End Try
    End Sub

    Public Sub LoadSkin(ByVal SName As String)
        Try
            OLog("改变外观样式")
            MainForm.NSkinRes.SkinName = SName
            Dim skn As New Nevron.UI.WinForm.Controls.NSkin
            ' The new skin is applied only when Load returns True; otherwise the current skin
            ' stays.
            If skn.Load(MainForm.NSkinRes) Then
                Nevron.UI.WinForm.Controls.NSkinManager.Instance.Skin = skn
            End If
        Catch ex As Exception
            OLog("在改变外观样式时出现错误:" + ex.Message)
        End Try
    End Sub

    Public Sub ReadNews()
        Try
            If File.Exists(My.Application.Info.DirectoryPath + "\What is new.txt") Then
                Dim NewsFile As String = My.Application.Info.DirectoryPath + "\What is new.txt"
                ' Starting a .txt file opens it with its associated program. Any error is silently
                ' ignored.
                Dim p As New Process()
                p.StartInfo.FileName = NewsFile
                p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                p.Start()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object. "LrcTool.exe" matches a
    ''' process named lrctool.
    ''' </summary>
    Public Function SeekProcess(ByVal sProcessName As String)
        Dim ISProcessList As Process()
        Dim ISProcess As Process
        Dim i As Integer
        ISProcessList = Process.GetProcesses()
        For i = 0 To ISProcessList.Length - 1
            ISProcess = ISProcessList(i)
            ' A process that ended since the list was taken has no name to read; it is passed over.
            Try
                ' ProcessName carries no extension, so the name asked for is compared without it.
                If ISProcess.ProcessName.ToLower() = Path.GetFileNameWithoutExtension(sProcessName).ToLower() Then
                    Return True
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
        Return False
    End Function

    ''' <summary>
    ''' Only the first matching process is killed; the loop then ends.
    ''' </summary>
    Public Sub EndProcess(ByVal eProcess As String)
        Dim ISProcessList As Process()
        Dim ISProcess As Process
        Dim i As Integer
        ISProcessList = Process.GetProcesses()
        For i = 0 To ISProcessList.Length - 1
            ISProcess = ISProcessList(i)
            Try
                If ISProcess.ProcessName.ToLower() = Path.GetFileNameWithoutExtension(eProcess).ToLower() Then
                    ISProcess.Kill()
                    Exit Sub
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
    End Sub

    Public Sub AppExit()
        ' This makes a second AppExit call return at once, so Application.Exit is not re-entered.
        If Exited = True Then Exit Sub
        Dim ISProcessList As Process()
        Dim ISProcess As Process
        Dim i As Integer
        ISProcessList = Process.GetProcesses()
        For i = 0 To ISProcessList.Length - 1
            ISProcess = ISProcessList(i)
            Try
                ' This is the process that InitLoad launches from DailyTip.exe.
                If ISProcess.ProcessName.ToLower() = "dailytip" Then
                    ISProcess.Kill()
                    Exit For
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
        Exited = True
        OLog("退出程序:保存Log,结束所有线程")
        ' The tray icon and its balloon go while the display is still open.
        MainForm.NotifyShow.Dispose()
        Application.Exit()
    End Sub

End Module
