Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports SaVersion
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Partial Public Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' AppExit runs whenever the form has closed, including the close triggered from the Register
    ''' menu.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppExit()
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitLoad runs before the lyric dock panel is moved, so the panel's position is set after
        ' any state InitLoad sets up.
        InitLoad()
        ' The panel's left edge is placed at the form's right edge and aligned with its top, so a
        ' form at (100, 50) that is 800 wide puts the panel at (900, 50).
        NDockingLyric.Location = New Point(Me.Location.X + Me.Size.Width, Me.Location.Y)
        Me.Refresh()
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuAbout.Click
        FormAbout.ShowDialog()
    End Sub

    Private Sub MenuBuy_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuBuy.Click
        ' The web address is handed to Process.Start through StartInfo.FileName rather than to a
        ' browser executable.
        Dim OurWeb As New Process
        OurWeb.StartInfo.FileName = "http://shareware.skycn.com/orderform.php?purtype=unreg&soft_id=17689"
        OurWeb.Start()
    End Sub

    ''' <summary>
    ''' After a Yes, register.exe is started from the application folder and the main form closes,
    ''' which raises FormClosed and runs AppExit.
    ''' </summary>
    Private Sub MenuRegsiter_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuRegsiter.Click
        Try
            If MsgBox("注册会关闭主程序并启动注册程序,未保存的内容将会丢失,是否继续？", MsgBoxStyle.YesNo, "Go To Register") = MsgBoxResult.Yes Then
                If File.Exists(My.Application.Info.DirectoryPath & "\register.exe") Then
                    Shell(My.Application.Info.DirectoryPath & "\register.exe", AppWinStyle.NormalFocus)
                    Me.Close()
                Else
                    MsgBox("注册程序丢失,无法继续注册！", MsgBoxStyle.OkOnly, "Lost Register.exe")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub sMenuNew_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles sMenuNew.Click
        LrcNew()
    End Sub

    Private Sub sMenuNewAs_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles sMenuNewAs.Click
        ' Only a confirmed template choice reaches LrcNew, and the template path selects the
        ' overload that takes a file name.
        If OpenLrcTemplet.ShowDialog = Windows.Forms.DialogResult.OK Then
            LrcNew(OpenLrcTemplet.FileName)
        End If
    End Sub

    Private Sub MenuOpen_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuOpen.Click
        LrcOpen()
    End Sub

    ''' <summary>
    ''' One handler serves all five recent-file entries, and the clicked command's text is used
    ''' directly as the path to open.
    ''' </summary>
    Private Sub nMenuLate_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles nMenuLate1.Click, nMenuLate2.Click, nMenuLate3.Click, nMenuLate4.Click, nMenuLate5.Click
        LrcOpen(CType(sender, NCommand).Properties.Text)
    End Sub

    Private Sub MenuSave_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSave.Click
        ' A new lyric has no file yet, so a path is asked for first, and LrcSave's return value is
        ' shown as the message text.
        If IsNew = True Then
            SaveLrc.InitialDirectory = My.Application.Info.DirectoryPath & "\TimingLyric"
            If SaveLrc.ShowDialog = Windows.Forms.DialogResult.OK Then
                LyricFile = SaveLrc.FileName
                MsgBox(LrcSave(LyricFile), MsgBoxStyle.OkOnly, "Save")
            Else
                ' A cancelled dialog leaves the lyric new, so the next Save asks again.
                Exit Sub
            End If
            ' Only after the first successful dialog is the lyric marked as saved. It is then
            ' refreshed and recombined, and its path is added to the recent-file list.
            IsNew = False
            RefreshLyric()
            Combination()
            SaveLateFile(LyricFile)
        Else
            MsgBox(LrcSave(LyricFile), MsgBoxStyle.OkOnly, "Save")
        End If
        ' This runs on both branches, so the INI receives the current LyricFile.
        WriteLrcEditorINI(LyricFile)
    End Sub

    ''' <summary>
    ''' Save As changes LyricFile but leaves IsNew and the recent-file list untouched. A cancelled
    ''' dialog still writes the INI with the unchanged LyricFile.
    ''' </summary>
    Private Sub MenuSaveAs_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSaveAs.Click
        SaveLrc.InitialDirectory = My.Application.Info.DirectoryPath & "\TimingLyric"
        If SaveLrc.ShowDialog = Windows.Forms.DialogResult.OK Then
            LyricFile = SaveLrc.FileName
            MsgBox(LrcSave(LyricFile), MsgBoxStyle.OkOnly, "Save as")
        End If
        WriteLrcEditorINI(LyricFile)
    End Sub

    Private Sub MenuSaveSource_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSaveSource.Click
        SaveSource()
    End Sub

    Private Sub MenuImport_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuImport.Click
        ' The filter and title stay on the shared OpenLrc dialog after this call, so later uses of
        ' OpenLrc open with them unless they are set again.
        OpenLrc.Filter = "文本文件|*.txt|Lrc文件|*.lrc|所有文件|*.*"
        OpenLrc.Title = "导入"
        If OpenLrc.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen file is passed to IEport with False as its first argument.
            IEport(False, OpenLrc.FileName)
        End If
    End Sub

    Private Sub MenuExport_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuExport.Click
        Try
            Dim scout As StreamWriter
            Dim cj As Integer
            ' SaveLrc is the same dialog Save and Save As use, so this text-only filter and title
            ' remain on it for those menus.
            SaveLrc.Filter = "文本文件|*.txt"
            SaveLrc.Title = "导出"
            ' An empty list returns before any dialog opens, so an export file is never created
            ' with no lines.
            If ListLyric.Items.Count < 1 Then
                MsgBox("歌词列表为空！", MsgBoxStyle.OkOnly, "Empty")
                Exit Sub
            End If
            If SaveLrc.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' This StreamWriter uses its own default encoding (UTF-8) rather than UseCode, so
                ' an export can differ in encoding from a saved lyric.
                scout = New StreamWriter(SaveLrc.FileName)
                ' Each list item's displayed text becomes one line, in list order.
                For cj = 0 To ListLyric.Items.Count - 1
                    scout.WriteLine(ListLyric.Items(cj).Text)
                Next
                scout.Close()
                MsgBox("导出完成！", MsgBoxStyle.OkOnly, "Export")
                OLog("导出歌词至" & SaveLrc.FileName)
            End If
        Catch ex As Exception
            ' Failures from the dialog or the write are only logged, and no message box tells the
            ' user.
            OLog(ex.Message)
        End Try
    End Sub

    Private Sub MenuSetting_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSetting.Click
        FormSetting.ShowDialog()
    End Sub

    Private Sub MenuSkinVista_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSkinVista.Click
        ' Each skin handler follows the same three steps: apply the skin, store its name in
        ' My.Settings and save it so it lasts past a restart, then show a 3000 ms balloon. The
        ' name passed to LoadSkin and the stored name must match.
        LoadSkin("Vista")
        My.Settings.SkinName = "Vista"
        My.Settings.Save()
        ShowBallon("更改风格为Vista,程序已保存设置", "Style Vista", 3000, ToolTipIcon.Info)
    End Sub

    Private Sub MenuSkinMacOS_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSkinMacOS.Click
        LoadSkin("MacOS")
        My.Settings.SkinName = "MacOS"
        My.Settings.Save()
        ShowBallon("更改风格为MacOS,程序已保存设置", "Style MacOS", 3000, ToolTipIcon.Info)
    End Sub

    Private Sub MenuSkinOfficeBlack_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSkinOfficeBlack.Click
        LoadSkin("Office2007Black")
        My.Settings.SkinName = "Office2007Black"
        My.Settings.Save()
        ShowBallon("更改风格为OfficeBlack,程序已保存设置", "Style OfficeBlack", 3000, ToolTipIcon.Info)
    End Sub

    Private Sub MenuSkinOfficeBlue_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSkinOfficeBlue.Click
        LoadSkin("Office2007Blue")
        My.Settings.SkinName = "Office2007Blue"
        My.Settings.Save()
        ShowBallon("更改风格为OfficeBlue,程序已保存设置", "Style OfficeBlue", 3000, ToolTipIcon.Info)
    End Sub

    Private Sub MenuSkinOrange_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuSkinOrange.Click
        LoadSkin("Orange")
        My.Settings.SkinName = "Orange"
        My.Settings.Save()
        ShowBallon("更改风格为Orange,程序已保存设置", "Style Orange", 3000, ToolTipIcon.Info)
    End Sub

    Private Sub MenuRecy_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuRecy.Click
        FormRecyLrc.Show()
    End Sub

    Private Sub MenuPlay_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuPlay.Click
        MediaPlay()
    End Sub

    Private Sub MenuPause_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuPause.Click
        MediaPause()
    End Sub

    Private Sub MenuAutoSelect_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuAutoSelect.Click
        ' Each click flips the checked state, which gives the same result as assigning its
        ' negation.
        If MenuAutoSelect.Checked = False Then
            MenuAutoSelect.Checked = True
        Else
            MenuAutoSelect.Checked = False
        End If
    End Sub

    Private Sub MenuwNew_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles MenuwNew.Click
        ReadNews()
    End Sub

    Private Sub TextClearLog_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles TextClearLog.Click
        Try
            Dim files As String()
            Dim single_file As String
            Dim int_file As Integer
            single_file = ""
            ' int_file counts only the files actually deleted. A File.Delete failure jumps to the
            ' Catch, so the count message is then not shown.
            int_file = 0
            ' A missing log folder makes GetFiles throw, and the Catch says so.
            files = Directory.GetFiles(My.Application.Info.DirectoryPath & "\Log")
            For Each single_file In files
                ' The extension is compared case-sensitively, so only names ending exactly in
                ' ".ulog" are deleted and counted; a name without one is passed over.
                If Path.GetExtension(single_file) = ".ulog" Then
                    File.Delete(single_file)
                    int_file = int_file + 1
                End If
            Next
            ' With a log folder that holds no matching files, this reports zero.
            MsgBox("共清除了" & int_file.ToString & "个Log文件", MsgBoxStyle.OkOnly, "Delete Log File")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Delete Log File")
        End Try
    End Sub

    ''' <summary>
    ''' The four encoding handlers differ only in which item is checked and which encoding is
    ''' stored. Cancelling changes nothing.
    ''' </summary>
    Private Sub EncodeASCII_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles EncodeASCII.Click
        If MsgBox("更改编码会使未保存的内容丢失,是否继续？", MsgBoxStyle.OkCancel, "Encoding") = MsgBoxResult.Ok Then
            ' All four checks are set on every confirmed change, so exactly one encoding item
            ' stays checked.
            EncodeASCII.Checked = True
            EncodeDefault.Checked = False
            EncodeUnicode.Checked = False
            EncodeUTF8.Checked = False
            ' UseCode is assigned before RefreshLyric, so the refresh uses the new encoding. This
            ' is why the prompt warns that unsaved content will be lost.
            UseCode = Encoding.ASCII
            RefreshLyric()
        End If
    End Sub

    Private Sub EncodeUnicode_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles EncodeUnicode.Click
        If MsgBox("更改编码会使未保存的内容丢失,是否继续？", MsgBoxStyle.OkCancel, "Encoding") = MsgBoxResult.Ok Then
            EncodeASCII.Checked = False
            EncodeDefault.Checked = False
            EncodeUnicode.Checked = True
            EncodeUTF8.Checked = False
            ' Encoding.Unicode is little-endian UTF-16.
            UseCode = Encoding.Unicode
            RefreshLyric()
        End If
    End Sub

    Private Sub EncodeUTF8_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles EncodeUTF8.Click
        If MsgBox("更改编码会使未保存的内容丢失,是否继续？", MsgBoxStyle.OkCancel, "Encoding") = MsgBoxResult.Ok Then
            EncodeASCII.Checked = False
            EncodeDefault.Checked = False
            EncodeUnicode.Checked = False
            EncodeUTF8.Checked = True
            ' Encoding.UTF8 is the UTF-8 encoding that writes a byte-order mark.
            UseCode = Encoding.UTF8
            RefreshLyric()
        End If
    End Sub

    Private Sub EncodeDefault_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles EncodeDefault.Click
        If MsgBox("更改编码会使未保存的内容丢失,是否继续？", MsgBoxStyle.OkCancel, "Encoding") = MsgBoxResult.Ok Then
            EncodeASCII.Checked = False
            EncodeDefault.Checked = True
            EncodeUnicode.Checked = False
            EncodeUTF8.Checked = False
            ' Encoding.Default is the system's ANSI code page on .NET Framework, so this choice
            ' can read the same file differently on another machine.
            UseCode = Encoding.Default
            RefreshLyric()
        End If
    End Sub

End Class
