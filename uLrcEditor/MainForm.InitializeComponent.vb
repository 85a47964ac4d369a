Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Partial Public Class MainForm
    Inherits NForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim NDockZone1 As Nevron.UI.WinForm.Docking.NDockingPanelHost = New Nevron.UI.WinForm.Docking.NDockingPanelHost()
        Dim NDockZone2 As Nevron.UI.WinForm.Docking.NDockZone = New Nevron.UI.WinForm.Docking.NDockZone()
        Dim NDockZone3 As Nevron.UI.WinForm.Docking.NDockingPanelHost = New Nevron.UI.WinForm.Docking.NDockingPanelHost()
        Dim NDockZone4 As Nevron.UI.WinForm.Docking.NDockingPanelHost = New Nevron.UI.WinForm.Docking.NDockingPanelHost()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.NSkinRes = New Nevron.UI.WinForm.Controls.NSkinResource()
        Me.NMenu = New Nevron.UI.WinForm.Controls.NCommandBarsManager(Me.components)
        Me.NMenuBar1 = New Nevron.UI.WinForm.Controls.NMenuBar()
        Me.MenuFile = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuNewAll = New Nevron.UI.WinForm.Controls.NCommand()
        Me.sMenuNew = New Nevron.UI.WinForm.Controls.NCommand()
        Me.sMenuNewAs = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuOpen = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSave = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSaveAs = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSaveSource = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuImport = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuExport = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuLatest = New Nevron.UI.WinForm.Controls.NCommand()
        Me.nMenuLate1 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.nMenuLate2 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.nMenuLate3 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.nMenuLate4 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.nMenuLate5 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuExit = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuEdit = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuUndo = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRedo = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuCopy = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuCopyReady = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuCopyTime = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuCopyLrc = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuEncoding = New Nevron.UI.WinForm.Controls.NCommand()
        Me.EncodeASCII = New Nevron.UI.WinForm.Controls.NCommand()
        Me.EncodeUnicode = New Nevron.UI.WinForm.Controls.NCommand()
        Me.EncodeUTF8 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.EncodeDefault = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuCodeReady = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRDefault = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRASCII = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRUnicode = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRUTF8 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSearch = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuFindError = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuTools = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSetting = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkin = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkinVista = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkinMacOS = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkinOfficeBlue = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkinOfficeBlack = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuSkinOrange = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuMedia = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuPlay = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuPause = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuAutoSelect = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuEditTools = New Nevron.UI.WinForm.Controls.NCommand()
        Me.TextClearLog = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRecy = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuPlugin = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPlugUpdata = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPlugTimeTool = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPlugLyricManager = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPlugLrcConverter = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPluginWebLoader = New Nevron.UI.WinForm.Controls.NCommand()
        Me.iPluginID3Renamer = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuHelp = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuHelpItem = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuBuy = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuRegsiter = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuwNew = New Nevron.UI.WinForm.Controls.NCommand()
        Me.MenuAbout = New Nevron.UI.WinForm.Controls.NCommand()
        Me.ToolbarCommon = New Nevron.UI.WinForm.Controls.NDockingToolbar()
        Me.BarNew = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarOpen = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarSave = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarSaveAs = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarUndo = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarRedo = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarPlay = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarPause = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarStop = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarPlayNoMusic = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarReA = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarReB = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarUp = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarDown = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarRefresh = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarTimeShow = New Nevron.UI.WinForm.Controls.NCommand()
        Me.ToolbarCommand = New Nevron.UI.WinForm.Controls.NDockingToolbar()
        Me.BarChangeFromReady = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarTrans = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarDelete = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarEdit = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarLocate = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarSorting = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarPlug = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarAdd = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarAddFromReady = New Nevron.UI.WinForm.Controls.NCommand()
        Me.BarCleanReady = New Nevron.UI.WinForm.Controls.NCommand()
        Me.NCommand2 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.NCommand3 = New Nevron.UI.WinForm.Controls.NCommand()
        Me.NotifyShow = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuNotify = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuNShowUpdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNShowMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.NDocker = New Nevron.UI.WinForm.Docking.NDockManager()
        Me.NDockingIO = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.NTextLog = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NDockingLyric = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.ListLyric = New Nevron.UI.WinForm.Controls.NListBox()
        Me.cMenuTime = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMenuCopyTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuCopyLrc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuCopyTAL = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuAnalyse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuCombination = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuBreak = New System.Windows.Forms.ToolStripMenuItem()
        Me.NDockingSource = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.SourcePanel = New System.Windows.Forms.RichTextBox()
        Me.SourceMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.srMenuUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.srMenuRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.srMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.srMenuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.srMenuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.srMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.NTextSource = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NDockingReady = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.NListReady = New Nevron.UI.WinForm.Controls.NListBox()
        Me.NDockingMediaDep = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.MediaPlayer = New AxWMPLib.AxWindowsMediaPlayer()
        Me.NDockingList = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.ListTimeLine = New Nevron.UI.WinForm.Controls.NListBox()
        Me.NDockingMedia = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.NButtonMediaBrowse = New Nevron.UI.WinForm.Controls.NButton()
        Me.cMenuMedia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMenuCopyMedia = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuReadMediaInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuLaunchPlayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackProgress = New System.Windows.Forms.TrackBar()
        Me.NButtonSilence = New Nevron.UI.WinForm.Controls.NButton()
        Me.ProgressMedia = New Nevron.UI.WinForm.Controls.NProgressBar()
        Me.TextMedia = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TrackBarVolume = New System.Windows.Forms.TrackBar()
        Me.NDockingLrcInfo = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckrChange = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.NButtonEdited = New Nevron.UI.WinForm.Controls.NButton()
        Me.TextTimeLine = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBy = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TextAl = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TextLyric = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TextAr = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TextTi = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.OpenMedia = New System.Windows.Forms.OpenFileDialog()
        Me.SaveLrc = New System.Windows.Forms.SaveFileDialog()
        Me.TimerPlayer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenLrc = New System.Windows.Forms.OpenFileDialog()
        Me.TimerWatcher = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFormSeeker = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.OpenLrcTemplet = New System.Windows.Forms.OpenFileDialog()
        Me.TimerPlayNoMusic = New System.Windows.Forms.Timer(Me.components)
        Me.NDockingRecovery = New Nevron.UI.WinForm.Docking.NDockingPanel()
        Me.NListRecovery = New Nevron.UI.WinForm.Controls.NListBox()
        Me.TimerRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.MenuReady = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuImportCopy = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.NMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuNotify.SuspendLayout()
        CType(Me.NDocker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NDockingIO.SuspendLayout()
        Me.NDockingLyric.SuspendLayout()
        Me.cMenuTime.SuspendLayout()
        Me.NDockingSource.SuspendLayout()
        Me.SourceMenu.SuspendLayout()
        Me.NDockingReady.SuspendLayout()
        Me.NDockingMediaDep.SuspendLayout()
        CType(Me.MediaPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NDockingList.SuspendLayout()
        Me.NDockingMedia.SuspendLayout()
        Me.cMenuMedia.SuspendLayout()
        CType(Me.TrackProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NDockingLrcInfo.SuspendLayout()
        Me.NDockingRecovery.SuspendLayout()
        Me.MenuReady.SuspendLayout()
        Me.SuspendLayout()
        '
        'NSkinRes
        '
        Me.NSkinRes.AssemblyName = "Nevron.UI.WinForm.Skins"
        Me.NSkinRes.FilePath = "Nevron.UI.WinForm.Skins.dll"
        Me.NSkinRes.ResourceType = Nevron.UI.WinForm.Controls.SkinResourceType.SkinFromAssembly
        Me.NSkinRes.SkinName = "Vista"
        '
        'NMenu
        '
        Me.NMenu.ParentControl = Me
        Me.NMenu.Toolbars.Add(Me.NMenuBar1)
        Me.NMenu.Toolbars.Add(Me.ToolbarCommon)
        Me.NMenu.Toolbars.Add(Me.ToolbarCommand)
        '
        'NMenuBar1
        '
        Me.NMenuBar1.AutoDropDownDelay = False
        Me.NMenuBar1.BackgroundType = Nevron.UI.WinForm.Controls.BackgroundType.Normal
        Me.NMenuBar1.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuFile, Me.MenuEdit, Me.MenuTools, Me.MenuPlugin, Me.MenuHelp})
        Me.NMenuBar1.DefaultCommandStyle = Nevron.UI.WinForm.Controls.CommandStyle.Text
        Me.NMenuBar1.DefaultLocation = New System.Drawing.Point(0, 0)
        Me.NMenuBar1.HasPendantCommand = False
        Me.NMenuBar1.Name = "NMenuBar1"
        Me.NMenuBar1.PrefferedRowIndex = 0
        Me.NMenuBar1.RowIndex = 0
        Me.NMenuBar1.ShowTooltips = False
        Me.NMenuBar1.Text = "MainMenu"
        '
        'MenuFile
        '
        Me.MenuFile.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuNewAll, Me.MenuOpen, Me.MenuSave, Me.MenuSaveAs, Me.MenuSaveSource, Me.MenuImport, Me.MenuExport, Me.MenuLatest, Me.MenuExit})
        Me.MenuFile.Properties.ShowArrowStyle = Nevron.UI.WinForm.Controls.ShowArrowStyle.ItemLeft
        Me.MenuFile.Properties.Text = "文件(&F)"
        '
        'MenuNewAll
        '
        Me.MenuNewAll.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.sMenuNew, Me.sMenuNewAs})
        Me.MenuNewAll.Properties.Text = "新建(&N)"
        '
        'sMenuNew
        '
        Me.sMenuNew.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.N, System.Windows.Forms.Keys.Control)
        Me.sMenuNew.Properties.Text = "空白Lrc(&B)"
        '
        'sMenuNewAs
        '
        Me.sMenuNewAs.Properties.Text = "使用时间模板(&T)"
        '
        'MenuOpen
        '
        Me.MenuOpen.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.O, System.Windows.Forms.Keys.Control)
        Me.MenuOpen.Properties.Text = "打开(&O)"
        '
        'MenuSave
        '
        Me.MenuSave.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.S, System.Windows.Forms.Keys.Control)
        Me.MenuSave.Properties.Text = "保存(&S)"
        '
        'MenuSaveAs
        '
        Me.MenuSaveAs.Properties.Text = "另存为(&A)"
        '
        'MenuSaveSource
        '
        Me.MenuSaveSource.Properties.Text = "保存源文件(&R)"
        Me.MenuSaveSource.Properties.TooltipText = "以此功能保存的文件将按照源文件的修改进行保存,一切列表修改都将被忽略"
        '
        'MenuImport
        '
        Me.MenuImport.Properties.BeginGroup = True
        Me.MenuImport.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.I, System.Windows.Forms.Keys.Control)
        Me.MenuImport.Properties.Text = "导入"
        Me.MenuImport.Properties.TooltipText = "从文件导入备选歌词"
        '
        'MenuExport
        '
        Me.MenuExport.Properties.Text = "导出"
        Me.MenuExport.Properties.TooltipText = "将歌词导出到文件"
        '
        'MenuLatest
        '
        Me.MenuLatest.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.nMenuLate1, Me.nMenuLate2, Me.nMenuLate3, Me.nMenuLate4, Me.nMenuLate5})
        Me.MenuLatest.Properties.Text = "最近的文件"
        Me.MenuLatest.Properties.Visible = False
        '
        'nMenuLate1
        '
        Me.nMenuLate1.Properties.Visible = False
        '
        'nMenuLate2
        '
        Me.nMenuLate2.Properties.Visible = False
        '
        'nMenuLate3
        '
        Me.nMenuLate3.Properties.Visible = False
        '
        'nMenuLate4
        '
        Me.nMenuLate4.Properties.Visible = False
        '
        'nMenuLate5
        '
        Me.nMenuLate5.Properties.Visible = False
        '
        'MenuExit
        '
        Me.MenuExit.Properties.BeginGroup = True
        Me.MenuExit.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Alt)
        Me.MenuExit.Properties.Text = "退出(&X)"
        '
        'MenuEdit
        '
        Me.MenuEdit.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuUndo, Me.MenuRedo, Me.MenuCopy, Me.MenuEncoding, Me.MenuCodeReady, Me.MenuSearch, Me.MenuFindError})
        Me.MenuEdit.Properties.ShowArrowStyle = Nevron.UI.WinForm.Controls.ShowArrowStyle.ItemLeft
        Me.MenuEdit.Properties.Text = "编辑(E)"
        '
        'MenuUndo
        '
        Me.MenuUndo.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Alt)
        Me.MenuUndo.Properties.Text = "撤销(&U)"
        '
        'MenuRedo
        '
        Me.MenuRedo.Enabled = False
        Me.MenuRedo.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.R, System.Windows.Forms.Keys.Alt)
        Me.MenuRedo.Properties.Text = "重复(&R)"
        Me.MenuRedo.Properties.Visible = False
        '
        'MenuCopy
        '
        Me.MenuCopy.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuCopyReady, Me.MenuCopyTime, Me.MenuCopyLrc})
        Me.MenuCopy.Properties.Text = "复制(&C)"
        Me.MenuCopy.Properties.TooltipText = "此项会将选中备选歌词复制到剪贴板"
        '
        'MenuCopyReady
        '
        Me.MenuCopyReady.Properties.Text = "复制备选歌词(&R)"
        '
        'MenuCopyTime
        '
        Me.MenuCopyTime.Properties.Text = "复制时间表(&T)"
        '
        'MenuCopyLrc
        '
        Me.MenuCopyLrc.Properties.Text = "复制歌词(&L)"
        '
        'MenuEncoding
        '
        Me.MenuEncoding.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.EncodeASCII, Me.EncodeUnicode, Me.EncodeUTF8, Me.EncodeDefault})
        Me.MenuEncoding.Properties.Text = "歌词表编码"
        '
        'EncodeASCII
        '
        Me.EncodeASCII.Properties.Text = "ASCII"
        '
        'EncodeUnicode
        '
        Me.EncodeUnicode.Properties.Text = "Unicode"
        '
        'EncodeUTF8
        '
        Me.EncodeUTF8.Properties.Text = "UTF-8"
        '
        'EncodeDefault
        '
        Me.EncodeDefault.Checked = True
        Me.EncodeDefault.Properties.Text = "默认"
        '
        'MenuCodeReady
        '
        Me.MenuCodeReady.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuRDefault, Me.MenuRASCII, Me.MenuRUnicode, Me.MenuRUTF8})
        Me.MenuCodeReady.Properties.Text = "备选歌词编码"
        '
        'MenuRDefault
        '
        Me.MenuRDefault.Checked = True
        Me.MenuRDefault.Properties.Text = "默认"
        '
        'MenuRASCII
        '
        Me.MenuRASCII.Properties.Text = "ASCII"
        '
        'MenuRUnicode
        '
        Me.MenuRUnicode.Properties.Text = "Unicode"
        '
        'MenuRUTF8
        '
        Me.MenuRUTF8.Properties.Text = "UTF-8"
        '
        'MenuSearch
        '
        Me.MenuSearch.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.F, System.Windows.Forms.Keys.Control)
        Me.MenuSearch.Properties.Text = "查找与替换(&S)"
        '
        'MenuFindError
        '
        Me.MenuFindError.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.E, System.Windows.Forms.Keys.Control)
        Me.MenuFindError.Properties.Text = "检查源文件"
        '
        'MenuTools
        '
        Me.MenuTools.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuSetting, Me.MenuSkin, Me.MenuMedia, Me.MenuAutoSelect, Me.MenuEditTools, Me.TextClearLog, Me.MenuRecy})
        Me.MenuTools.Properties.ShowArrowStyle = Nevron.UI.WinForm.Controls.ShowArrowStyle.ItemLeft
        Me.MenuTools.Properties.Text = "工具(&T)"
        '
        'MenuSetting
        '
        Me.MenuSetting.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.T, System.Windows.Forms.Keys.Control)
        Me.MenuSetting.Properties.Text = "选项(&O)"
        '
        'MenuSkin
        '
        Me.MenuSkin.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuSkinVista, Me.MenuSkinMacOS, Me.MenuSkinOfficeBlue, Me.MenuSkinOfficeBlack, Me.MenuSkinOrange})
        Me.MenuSkin.Properties.Text = "外观选择"
        '
        'MenuSkinVista
        '
        Me.MenuSkinVista.Properties.Text = "Vista"
        '
        'MenuSkinMacOS
        '
        Me.MenuSkinMacOS.Properties.Text = "MacOS"
        '
        'MenuSkinOfficeBlue
        '
        Me.MenuSkinOfficeBlue.Properties.Text = "OfficeBlue"
        '
        'MenuSkinOfficeBlack
        '
        Me.MenuSkinOfficeBlack.Properties.Text = "OfficeBlack"
        '
        'MenuSkinOrange
        '
        Me.MenuSkinOrange.Properties.Text = "Orange"
        '
        'MenuMedia
        '
        Me.MenuMedia.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuPlay, Me.MenuPause})
        Me.MenuMedia.Properties.Text = "媒体(&M)"
        '
        'MenuPlay
        '
        Me.MenuPlay.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.Control)
        Me.MenuPlay.Properties.Text = "播放(&P)"
        '
        'MenuPause
        '
        Me.MenuPause.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.Control)
        Me.MenuPause.Properties.Text = "暂停(&S)"
        '
        'MenuAutoSelect
        '
        Me.MenuAutoSelect.Checked = True
        Me.MenuAutoSelect.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.S, System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt)
        Me.MenuAutoSelect.Properties.Text = "播放时自动选定"
        '
        'MenuEditTools
        '
        Me.MenuEditTools.Enabled = False
        Me.MenuEditTools.Properties.Text = "歌词工具(&L)"
        Me.MenuEditTools.Properties.Visible = False
        '
        'TextClearLog
        '
        Me.TextClearLog.Properties.Text = "清除所有日志"
        '
        'MenuRecy
        '
        Me.MenuRecy.Properties.Text = "回收站"
        '
        'MenuPlugin
        '
        Me.MenuPlugin.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.iPlugUpdata, Me.iPlugTimeTool, Me.iPlugLyricManager, Me.iPlugLrcConverter, Me.iPluginWebLoader, Me.iPluginID3Renamer})
        Me.MenuPlugin.Properties.ShowArrowStyle = Nevron.UI.WinForm.Controls.ShowArrowStyle.ItemLeft
        Me.MenuPlugin.Properties.Text = "插件(&P)"
        '
        'iPlugUpdata
        '
        Me.iPlugUpdata.Properties.Text = "更新(&U)"
        '
        'iPlugTimeTool
        '
        Me.iPlugTimeTool.Properties.Text = "歌词时间工具"
        '
        'iPlugLyricManager
        '
        Me.iPlugLyricManager.Enabled = False
        Me.iPlugLyricManager.Properties.Text = "歌词管理器"
        Me.iPlugLyricManager.Properties.Visible = False
        '
        'iPlugLrcConverter
        '
        Me.iPlugLrcConverter.Properties.Text = "Lrc转换器"
        '
        'iPluginWebLoader
        '
        Me.iPluginWebLoader.Properties.Text = "网页歌词读取器"
        '
        'iPluginID3Renamer
        '
        Me.iPluginID3Renamer.Properties.Text = "MP3文件重命名工具"
        '
        'MenuHelp
        '
        Me.MenuHelp.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.MenuHelpItem, Me.MenuBuy, Me.MenuRegsiter, Me.MenuwNew, Me.MenuAbout})
        Me.MenuHelp.Properties.ShowArrowStyle = Nevron.UI.WinForm.Controls.ShowArrowStyle.ItemLeft
        Me.MenuHelp.Properties.Text = "帮助(&H)"
        '
        'MenuHelpItem
        '
        Me.MenuHelpItem.Properties.Shortcut = New Nevron.UI.WinForm.Controls.NShortcut(System.Windows.Forms.Keys.F1, System.Windows.Forms.Keys.Alt)
        Me.MenuHelpItem.Properties.Text = "帮助主题(&I)"
        '
        'MenuBuy
        '
        Me.MenuBuy.Properties.Text = "购买"
        '
        'MenuRegsiter
        '
        Me.MenuRegsiter.Properties.Text = "注册"
        Me.MenuRegsiter.Properties.Visible = False
        '
        'MenuwNew
        '
        Me.MenuwNew.Properties.Text = "What's new"
        '
        'MenuAbout
        '
        Me.MenuAbout.Properties.Text = "关于(&A)"
        '
        'ToolbarCommon
        '
        Me.ToolbarCommon.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.BarNew, Me.BarOpen, Me.BarSave, Me.BarSaveAs, Me.BarUndo, Me.BarRedo, Me.BarPlay, Me.BarPause, Me.BarStop, Me.BarPlayNoMusic, Me.BarReA, Me.BarReB, Me.BarUp, Me.BarDown, Me.BarRefresh, Me.BarTimeShow})
        Me.ToolbarCommon.DefaultLocation = New System.Drawing.Point(3, 26)
        Me.ToolbarCommon.Name = "ToolbarCommon"
        Me.ToolbarCommon.PrefferedRowIndex = 1
        Me.ToolbarCommon.RowIndex = 1
        Me.ToolbarCommon.Text = "MainBar"
        '
        'BarNew
        '
        Me.BarNew.Properties.ImageInfo.Image = My.Resources.Resources.doc
        Me.BarNew.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarNew.Properties.Text = "新建"
        Me.BarNew.Properties.TooltipText = "新建一个Lrc歌词文件"
        '
        'BarOpen
        '
        Me.BarOpen.Properties.ImageInfo.Image = My.Resources.Resources.open
        Me.BarOpen.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarOpen.Properties.Text = "打开"
        Me.BarOpen.Properties.TooltipText = "打开一个Lrc歌词文件"
        '
        'BarSave
        '
        Me.BarSave.Properties.ImageInfo.Image = My.Resources.Resources.save
        Me.BarSave.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarSave.Properties.Text = "保存"
        Me.BarSave.Properties.TooltipText = "保存当前修改"
        '
        'BarSaveAs
        '
        Me.BarSaveAs.Properties.ImageInfo.Image = My.Resources.Resources.save_as
        Me.BarSaveAs.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarSaveAs.Properties.Text = "另存为"
        Me.BarSaveAs.Properties.TooltipText = "将文件存储为另一文件"
        '
        'BarUndo
        '
        Me.BarUndo.Properties.BeginGroup = True
        Me.BarUndo.Properties.ImageInfo.Image = My.Resources.Resources.undo
        Me.BarUndo.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarUndo.Properties.Text = "撤销"
        '
        'BarRedo
        '
        Me.BarRedo.Enabled = False
        Me.BarRedo.Properties.ImageInfo.Image = My.Resources.Resources.redo
        Me.BarRedo.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarRedo.Properties.Text = "重复"
        '
        'BarPlay
        '
        Me.BarPlay.Properties.BeginGroup = True
        Me.BarPlay.Properties.ImageInfo.Image = My.Resources.Resources.play_white
        Me.BarPlay.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarPlay.Properties.Text = "播放"
        '
        'BarPause
        '
        Me.BarPause.Properties.ImageInfo.Image = My.Resources.Resources.play_pause
        Me.BarPause.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarPause.Properties.Text = "暂停"
        Me.BarPause.Properties.TooltipText = "播放暂停"
        '
        'BarStop
        '
        Me.BarStop.Properties.ImageInfo.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        Me.BarStop.Properties.Text = "停止"
        Me.BarStop.Properties.TooltipText = "停止媒体播放,这样再下一次点击播放时,媒体会重新开始"
        '
        'BarPlayNoMusic
        '
        Me.BarPlayNoMusic.Properties.ImageInfo.Image = My.Resources.Resources.clock
        Me.BarPlayNoMusic.Properties.Text = "无声播放"
        Me.BarPlayNoMusic.Properties.TooltipText = "可在没有音频文件的情况下,根据时间列表实时显示歌词"
        '
        'BarReA
        '
        Me.BarReA.Properties.BeginGroup = True
        Me.BarReA.Properties.ImageInfo.Image = My.Resources.Resources.ReA
        Me.BarReA.Properties.Text = "设置重复开始点"
        '
        'BarReB
        '
        Me.BarReB.Properties.ImageInfo.Image = My.Resources.Resources.ReB
        Me.BarReB.Properties.Text = "开始重复"
        '
        'BarUp
        '
        Me.BarUp.Properties.BeginGroup = True
        Me.BarUp.Properties.ImageInfo.Image = My.Resources.Resources.up
        Me.BarUp.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarUp.Properties.Text = "向上"
        Me.BarUp.Properties.TooltipText = "将所选行向上移动一位"
        '
        'BarDown
        '
        Me.BarDown.Properties.ImageInfo.Image = My.Resources.Resources.down
        Me.BarDown.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarDown.Properties.Text = "向下"
        Me.BarDown.Properties.TooltipText = "将所选行向下移动一位"
        '
        'BarRefresh
        '
        Me.BarRefresh.Properties.ImageInfo.Image = My.Resources.Resources.refresh
        Me.BarRefresh.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Image
        Me.BarRefresh.Properties.Text = "刷新"
        Me.BarRefresh.Properties.TooltipText = "使用刷新功能可以反映文件外部编辑情况"
        '
        'BarTimeShow
        '
        Me.BarTimeShow.Properties.BeginGroup = True
        Me.BarTimeShow.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.Text
        Me.BarTimeShow.Properties.Text = "00:00.00"
        Me.BarTimeShow.Properties.TooltipText = "当前已播放时间,新建歌词中单击此按钮会以当前时间自动创建歌词"
        '
        'ToolbarCommand
        '
        Me.ToolbarCommand.Commands.AddRange(New Nevron.UI.WinForm.Controls.NCommand() {Me.BarChangeFromReady, Me.BarTrans, Me.BarDelete, Me.BarEdit, Me.BarLocate, Me.BarSorting, Me.BarPlug, Me.BarAdd, Me.BarAddFromReady, Me.BarCleanReady, Me.NCommand2, Me.NCommand3})
        Me.ToolbarCommand.DefaultLocation = New System.Drawing.Point(6, 53)
        Me.ToolbarCommand.Name = "ToolbarCommand"
        Me.ToolbarCommand.PrefferedRowIndex = 2
        Me.ToolbarCommand.RowIndex = 2
        Me.ToolbarCommand.Text = "CommandBar"
        '
        'BarChangeFromReady
        '
        Me.BarChangeFromReady.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarChangeFromReady.Properties.Text = "交换"
        Me.BarChangeFromReady.Properties.TooltipText = "将分别在歌词面板及备选歌词中选定的内容进行交换"
        '
        'BarTrans
        '
        Me.BarTrans.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarTrans.Properties.Text = "替换"
        Me.BarTrans.Properties.TooltipText = "用备选歌词中选定的内容替换歌词面板中的指定行"
        '
        'BarDelete
        '
        Me.BarDelete.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarDelete.Properties.Text = "删除"
        Me.BarDelete.Properties.TooltipText = "删除所选的歌词及其时间线"
        '
        'BarEdit
        '
        Me.BarEdit.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarEdit.Properties.Text = "编辑"
        Me.BarEdit.Properties.TooltipText = "程序会打开文本编辑器以对源文件进行更好的编辑"
        '
        'BarLocate
        '
        Me.BarLocate.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarLocate.Properties.Text = "定位"
        Me.BarLocate.Properties.TooltipText = "在大体排列好的时间表内将一个时间线调至适当位置"
        '
        'BarSorting
        '
        Me.BarSorting.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarSorting.Properties.Text = "排序"
        Me.BarSorting.Properties.TooltipText = "将时间线重新排序"
        '
        'BarPlug
        '
        Me.BarPlug.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarPlug.Properties.Text = "插入"
        Me.BarPlug.Properties.TooltipText = "将用户输入的一个时间线插入到指定位置"
        '
        'BarAdd
        '
        Me.BarAdd.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarAdd.Properties.Text = "添加"
        Me.BarAdd.Properties.TooltipText = "在末尾添加一个时间线,其内容取决于用户输入"
        '
        'BarAddFromReady
        '
        Me.BarAddFromReady.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarAddFromReady.Properties.Text = "从备选添加"
        Me.BarAddFromReady.Properties.TooltipText = "将备选歌词中选定项添加至歌词列表末尾,若无媒体正在播放,则时间线为00:00.00"
        '
        'BarCleanReady
        '
        Me.BarCleanReady.Properties.Style = Nevron.UI.WinForm.Controls.CommandStyle.ImageAndText
        Me.BarCleanReady.Properties.Text = "清空"
        Me.BarCleanReady.Properties.TooltipText = "清空备选歌词列表"
        '
        'NotifyShow
        '
        Me.NotifyShow.ContextMenuStrip = Me.MenuNotify
        Me.NotifyShow.Icon = CType(resources.GetObject("NotifyShow.Icon"), System.Drawing.Icon)
        Me.NotifyShow.Text = "UltraLrcEditor"
        Me.NotifyShow.Visible = True
        '
        'MenuNotify
        '
        Me.MenuNotify.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNShowUpdata, Me.MenuNShowMain, Me.MenuNExit})
        Me.MenuNotify.Name = "MenuNotify"
        Me.MenuNotify.Size = New System.Drawing.Size(131, 70)
        '
        'MenuNShowUpdata
        '
        Me.MenuNShowUpdata.Name = "MenuNShowUpdata"
        Me.MenuNShowUpdata.Size = New System.Drawing.Size(130, 22)
        Me.MenuNShowUpdata.Text = "显示更新"
        Me.MenuNShowUpdata.Visible = False
        '
        'MenuNShowMain
        '
        Me.MenuNShowMain.Name = "MenuNShowMain"
        Me.MenuNShowMain.Size = New System.Drawing.Size(130, 22)
        Me.MenuNShowMain.Text = "显示主界面"
        '
        'MenuNExit
        '
        Me.MenuNExit.Name = "MenuNExit"
        Me.MenuNExit.Size = New System.Drawing.Size(130, 22)
        Me.MenuNExit.Text = "退出"
        '
        'NDocker
        '
        Me.NDocker.Form = Me
        Me.NDocker.RootContainerZIndex = 9
        Me.NDocker.RootContainer.RootZone.AddChild(NDockZone1)
        Me.NDocker.RootContainer.RootZone.AddChild(NDockZone2)
        Me.NDocker.RootContainer.RootZone.Orientation = System.Windows.Forms.Orientation.Horizontal
        NDockZone1.AddChild(Me.NDockingList)
        NDockZone1.Name = "nDockZone1"
        NDockZone1.Orientation = System.Windows.Forms.Orientation.Horizontal
        NDockZone1.Index = 0
        NDockZone1.SizeInfo.PrefferedSize = New System.Drawing.Size(28, 200)
        NDockZone2.AddChild(Me.NDocker.DocumentManager.DocumentViewHost)
        NDockZone2.AddChild(NDockZone3)
        NDockZone2.AddChild(NDockZone4)
        NDockZone2.Name = "nDockZone2"
        NDockZone2.Orientation = System.Windows.Forms.Orientation.Vertical
        NDockZone2.Index = 1
        NDockZone2.SizeInfo.PrefferedSize = New System.Drawing.Size(407, 200)
        NDockZone3.AddChild(Me.NDockingReady)
        NDockZone3.AddChild(Me.NDockingLyric)
        NDockZone3.AddChild(Me.NDockingSource)
        NDockZone3.AddChild(Me.NDockingRecovery)
        NDockZone3.Name = "nDockZone3"
        NDockZone3.Orientation = System.Windows.Forms.Orientation.Horizontal
        NDockZone3.Index = 1
        NDockZone3.SizeInfo.PrefferedSize = New System.Drawing.Size(200, 313)
        NDockZone3.SelectedIndex = 1
        NDockZone4.AddChild(Me.NDockingIO)
        NDockZone4.AddChild(Me.NDockingMediaDep)
        NDockZone4.AddChild(Me.NDockingLrcInfo)
        NDockZone4.AddChild(Me.NDockingMedia)
        NDockZone4.Name = "nDockZone4"
        NDockZone4.Orientation = System.Windows.Forms.Orientation.Horizontal
        NDockZone4.Index = 2
        NDockZone4.SizeInfo.PrefferedSize = New System.Drawing.Size(200, 186)
        NDockZone4.SelectedIndex = 2
        '
        'NDockingIO
        '
        Me.NDockingIO.Controls.Add(Me.NTextLog)
        Me.NDockingIO.Name = "NDockingIO"
        Me.NDockingIO.Permissions.AllowMaximize = False
        Me.NDockingIO.SizeInfo.PrefferedSize = New System.Drawing.Size(200, 186)
        Me.NDockingIO.TabIndex = 1
        Me.NDockingIO.Text = "输出"
        '
        'NTextLog
        '
        Me.NTextLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTextLog.Location = New System.Drawing.Point(0, 0)
        Me.NTextLog.Multiline = True
        Me.NTextLog.Name = "NTextLog"
        Me.NTextLog.ReadOnly = True
        Me.NTextLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NTextLog.Size = New System.Drawing.Size(439, 130)
        Me.NTextLog.TabIndex = 0
        '
        'NDockingLyric
        '
        Me.NDockingLyric.Controls.Add(Me.ListLyric)
        Me.NDockingLyric.FloatingSize = New System.Drawing.Size(300, 500)
        Me.NDockingLyric.Name = "NDockingLyric"
        Me.NDockingLyric.Permissions.AllowAutoHide = False
        Me.NDockingLyric.Permissions.AllowDock = False
        Me.NDockingLyric.Permissions.AllowMaximize = False
        Me.NDockingLyric.PrefferedState = Nevron.UI.WinForm.Docking.DockState.Tabbed
        Me.NDockingLyric.SizeInfo.PrefferedSize = New System.Drawing.Size(200, 313)
        Me.NDockingLyric.TabIndex = 1
        Me.NDockingLyric.Text = "歌词面板"
        '
        'ListLyric
        '
        Me.ListLyric.ContextMenuStrip = Me.cMenuTime
        Me.ListLyric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListLyric.Location = New System.Drawing.Point(0, 0)
        Me.ListLyric.Name = "ListLyric"
        Me.ListLyric.Size = New System.Drawing.Size(439, 244)
        Me.ListLyric.TabIndex = 0
        '
        'cMenuTime
        '
        Me.cMenuTime.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMenuCopyTime, Me.cMenuCopyLrc, Me.cMenuCopyTAL, Me.cMenuAnalyse, Me.cMenuCombination, Me.cMenuBreak})
        Me.cMenuTime.Name = "cMenuTime"
        Me.cMenuTime.Size = New System.Drawing.Size(155, 136)
        '
        'cMenuCopyTime
        '
        Me.cMenuCopyTime.Name = "cMenuCopyTime"
        Me.cMenuCopyTime.Size = New System.Drawing.Size(154, 22)
        Me.cMenuCopyTime.Text = "复制时间"
        '
        'cMenuCopyLrc
        '
        Me.cMenuCopyLrc.Name = "cMenuCopyLrc"
        Me.cMenuCopyLrc.Size = New System.Drawing.Size(154, 22)
        Me.cMenuCopyLrc.Text = "复制歌词"
        '
        'cMenuCopyTAL
        '
        Me.cMenuCopyTAL.Name = "cMenuCopyTAL"
        Me.cMenuCopyTAL.Size = New System.Drawing.Size(154, 22)
        Me.cMenuCopyTAL.Text = "复制时间及歌词"
        '
        'cMenuAnalyse
        '
        Me.cMenuAnalyse.Name = "cMenuAnalyse"
        Me.cMenuAnalyse.Size = New System.Drawing.Size(154, 22)
        Me.cMenuAnalyse.Text = "解析"
        '
        'cMenuCombination
        '
        Me.cMenuCombination.Name = "cMenuCombination"
        Me.cMenuCombination.Size = New System.Drawing.Size(154, 22)
        Me.cMenuCombination.Text = "与下一个合并"
        '
        'cMenuBreak
        '
        Me.cMenuBreak.Name = "cMenuBreak"
        Me.cMenuBreak.Size = New System.Drawing.Size(154, 22)
        Me.cMenuBreak.Text = "分解"
        '
        'NDockingSource
        '
        Me.NDockingSource.Controls.Add(Me.SourcePanel)
        Me.NDockingSource.Controls.Add(Me.NTextSource)
        Me.NDockingSource.Name = "NDockingSource"
        Me.NDockingSource.Permissions.AllowAutoHide = False
        Me.NDockingSource.Permissions.AllowDock = False
        Me.NDockingSource.Permissions.AllowMaximize = False
        Me.NDockingSource.TabIndex = 2
        Me.NDockingSource.Text = "源文件"
        '
        'SourcePanel
        '
        Me.SourcePanel.AllowDrop = True
        Me.SourcePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.SourcePanel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SourcePanel.ContextMenuStrip = Me.SourceMenu
        Me.SourcePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourcePanel.EnableAutoDragDrop = True
        Me.SourcePanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SourcePanel.Location = New System.Drawing.Point(0, 0)
        Me.SourcePanel.Name = "SourcePanel"
        Me.SourcePanel.Size = New System.Drawing.Size(401, 229)
        Me.SourcePanel.TabIndex = 1
        Me.SourcePanel.Text = ""
        '
        'SourceMenu
        '
        Me.SourceMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.srMenuUndo, Me.srMenuRedo, Me.srMenuCopy, Me.srMenuCut, Me.srMenuPaste, Me.srMenuSelectAll})
        Me.SourceMenu.Name = "SourceMenu"
        Me.SourceMenu.Size = New System.Drawing.Size(95, 136)
        '
        'srMenuUndo
        '
        Me.srMenuUndo.Name = "srMenuUndo"
        Me.srMenuUndo.Size = New System.Drawing.Size(94, 22)
        Me.srMenuUndo.Text = "撤销"
        Me.srMenuUndo.Visible = False
        '
        'srMenuRedo
        '
        Me.srMenuRedo.Name = "srMenuRedo"
        Me.srMenuRedo.Size = New System.Drawing.Size(94, 22)
        Me.srMenuRedo.Text = "重复"
        Me.srMenuRedo.Visible = False
        '
        'srMenuCopy
        '
        Me.srMenuCopy.Name = "srMenuCopy"
        Me.srMenuCopy.Size = New System.Drawing.Size(94, 22)
        Me.srMenuCopy.Text = "复制"
        '
        'srMenuCut
        '
        Me.srMenuCut.Name = "srMenuCut"
        Me.srMenuCut.Size = New System.Drawing.Size(94, 22)
        Me.srMenuCut.Text = "剪切"
        '
        'srMenuPaste
        '
        Me.srMenuPaste.Name = "srMenuPaste"
        Me.srMenuPaste.Size = New System.Drawing.Size(94, 22)
        Me.srMenuPaste.Text = "粘贴"
        '
        'srMenuSelectAll
        '
        Me.srMenuSelectAll.Name = "srMenuSelectAll"
        Me.srMenuSelectAll.Size = New System.Drawing.Size(94, 22)
        Me.srMenuSelectAll.Text = "全选"
        '
        'NTextSource
        '
        Me.NTextSource.AllowDrop = True
        Me.NTextSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTextSource.Location = New System.Drawing.Point(0, 0)
        Me.NTextSource.MaxLength = 65535
        Me.NTextSource.Multiline = True
        Me.NTextSource.Name = "NTextSource"
        Me.NTextSource.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.NTextSource.Size = New System.Drawing.Size(401, 229)
        Me.NTextSource.TabIndex = 0
        Me.NTextSource.Visible = False
        '
        'NDockingReady
        '
        Me.NDockingReady.Controls.Add(Me.NListReady)
        Me.NDockingReady.Name = "NDockingReady"
        Me.NDockingReady.Permissions.AllowAutoHide = False
        Me.NDockingReady.Permissions.AllowDock = False
        Me.NDockingReady.Permissions.AllowMaximize = False
        Me.NDockingReady.TabIndex = 3
        Me.NDockingReady.Text = "备选歌词"
        '
        'NListReady
        '
        Me.NListReady.AllowDrop = True
        Me.NListReady.ContextMenuStrip = Me.MenuReady
        Me.NListReady.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NListReady.Location = New System.Drawing.Point(0, 0)
        Me.NListReady.Name = "NListReady"
        Me.NListReady.Size = New System.Drawing.Size(439, 244)
        Me.NListReady.TabIndex = 0
        '
        'NDockingMediaDep
        '
        Me.NDockingMediaDep.Controls.Add(Me.MediaPlayer)
        Me.NDockingMediaDep.Name = "NDockingMediaDep"
        Me.NDockingMediaDep.PrefferedState = Nevron.UI.WinForm.Docking.DockState.Hidden
        Me.NDockingMediaDep.TabIndex = 2
        Me.NDockingMediaDep.Text = "媒体控制"
        '
        'MediaPlayer
        '
        Me.MediaPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MediaPlayer.Enabled = True
        Me.MediaPlayer.Location = New System.Drawing.Point(0, 0)
        Me.MediaPlayer.Name = "MediaPlayer"
        Me.MediaPlayer.OcxState = CType(resources.GetObject("MediaPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MediaPlayer.Size = New System.Drawing.Size(401, 252)
        Me.MediaPlayer.TabIndex = 0
        '
        'NDockingList
        '
        Me.NDockingList.Controls.Add(Me.ListTimeLine)
        Me.NDockingList.FloatingSize = New System.Drawing.Size(50, 500)
        Me.NDockingList.Name = "NDockingList"
        Me.NDockingList.Permissions.AllowAutoHide = False
        Me.NDockingList.Permissions.AllowDock = False
        Me.NDockingList.Permissions.AllowMaximize = False
        Me.NDockingList.PrefferedState = Nevron.UI.WinForm.Docking.DockState.Tabbed
        Me.NDockingList.SizeInfo.PrefferedSize = New System.Drawing.Size(28, 200)
        Me.NDockingList.TabIndex = 1
        Me.NDockingList.Text = "时间面板"
        '
        'ListTimeLine
        '
        Me.ListTimeLine.AllowDrop = True
        Me.ListTimeLine.ContextMenuStrip = Me.cMenuTime
        Me.ListTimeLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListTimeLine.Location = New System.Drawing.Point(0, 0)
        Me.ListTimeLine.Name = "ListTimeLine"
        Me.ListTimeLine.Size = New System.Drawing.Size(26, 524)
        Me.ListTimeLine.TabIndex = 0
        '
        'NDockingMedia
        '
        Me.NDockingMedia.Controls.Add(Me.NButtonMediaBrowse)
        Me.NDockingMedia.Controls.Add(Me.TrackProgress)
        Me.NDockingMedia.Controls.Add(Me.NButtonSilence)
        Me.NDockingMedia.Controls.Add(Me.ProgressMedia)
        Me.NDockingMedia.Controls.Add(Me.TextMedia)
        Me.NDockingMedia.Controls.Add(Me.TrackBarVolume)
        Me.NDockingMedia.Name = "NDockingMedia"
        Me.NDockingMedia.Permissions.AllowMaximize = False
        Me.NDockingMedia.Permissions.Editable = False
        Me.NDockingMedia.TabIndex = 3
        Me.NDockingMedia.Text = "媒体控制"
        '
        'NButtonMediaBrowse
        '
        Me.NButtonMediaBrowse.ContextMenuStrip = Me.cMenuMedia
        Me.NButtonMediaBrowse.Location = New System.Drawing.Point(10, 42)
        Me.NButtonMediaBrowse.Name = "NButtonMediaBrowse"
        Me.NButtonMediaBrowse.Size = New System.Drawing.Size(70, 25)
        Me.NButtonMediaBrowse.TabIndex = 5
        Me.NButtonMediaBrowse.Text = "MediaFile"
        Me.NButtonMediaBrowse.UseVisualStyleBackColor = False
        '
        'cMenuMedia
        '
        Me.cMenuMedia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMenuCopyMedia, Me.cMenuReadMediaInfo, Me.cMenuLaunchPlayer})
        Me.cMenuMedia.Name = "cMenuMedia"
        Me.cMenuMedia.Size = New System.Drawing.Size(167, 70)
        '
        'cMenuCopyMedia
        '
        Me.cMenuCopyMedia.Name = "cMenuCopyMedia"
        Me.cMenuCopyMedia.Size = New System.Drawing.Size(166, 22)
        Me.cMenuCopyMedia.Text = "复制媒体文件"
        '
        'cMenuReadMediaInfo
        '
        Me.cMenuReadMediaInfo.Name = "cMenuReadMediaInfo"
        Me.cMenuReadMediaInfo.Size = New System.Drawing.Size(166, 22)
        Me.cMenuReadMediaInfo.Text = "读取媒体文件信息"
        '
        'cMenuLaunchPlayer
        '
        Me.cMenuLaunchPlayer.Name = "cMenuLaunchPlayer"
        Me.cMenuLaunchPlayer.Size = New System.Drawing.Size(166, 22)
        Me.cMenuLaunchPlayer.Text = "外部播放"
        '
        'TrackProgress
        '
        Me.TrackProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.TrackProgress.Location = New System.Drawing.Point(0, 0)
        Me.TrackProgress.Maximum = 100
        Me.TrackProgress.Name = "TrackProgress"
        Me.TrackProgress.Size = New System.Drawing.Size(439, 45)
        Me.TrackProgress.TabIndex = 32
        '
        'NButtonSilence
        '
        Me.NButtonSilence.Image = My.Resources.Resources.audio_on16
        Me.NButtonSilence.Location = New System.Drawing.Point(10, 80)
        Me.NButtonSilence.Name = "NButtonSilence"
        Me.NButtonSilence.Size = New System.Drawing.Size(22, 22)
        Me.NButtonSilence.TabIndex = 35
        Me.NButtonSilence.UseVisualStyleBackColor = False
        '
        'ProgressMedia
        '
        Me.ProgressMedia.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressMedia.Location = New System.Drawing.Point(0, 115)
        Me.ProgressMedia.Name = "ProgressMedia"
        Me.ProgressMedia.Properties.ShowText = True
        Me.ProgressMedia.Size = New System.Drawing.Size(439, 15)
        Me.ProgressMedia.TabIndex = 28
        Me.ProgressMedia.Text = "NProgressBar1"
        '
        'TextMedia
        '
        Me.TextMedia.AllowDrop = True
        Me.TextMedia.Location = New System.Drawing.Point(86, 45)
        Me.TextMedia.Name = "TextMedia"
        Me.TextMedia.Size = New System.Drawing.Size(360, 19)
        Me.TextMedia.TabIndex = 33
        '
        'TrackBarVolume
        '
        Me.TrackBarVolume.Location = New System.Drawing.Point(28, 73)
        Me.TrackBarVolume.Maximum = 100
        Me.TrackBarVolume.Name = "TrackBarVolume"
        Me.TrackBarVolume.Size = New System.Drawing.Size(380, 45)
        Me.TrackBarVolume.TabIndex = 34
        Me.TrackBarVolume.Value = 50
        '
        'NDockingLrcInfo
        '
        Me.NDockingLrcInfo.Controls.Add(Me.Label6)
        Me.NDockingLrcInfo.Controls.Add(Me.CheckrChange)
        Me.NDockingLrcInfo.Controls.Add(Me.NButtonEdited)
        Me.NDockingLrcInfo.Controls.Add(Me.TextTimeLine)
        Me.NDockingLrcInfo.Controls.Add(Me.Label4)
        Me.NDockingLrcInfo.Controls.Add(Me.Label3)
        Me.NDockingLrcInfo.Controls.Add(Me.Label8)
        Me.NDockingLrcInfo.Controls.Add(Me.Label5)
        Me.NDockingLrcInfo.Controls.Add(Me.Label2)
        Me.NDockingLrcInfo.Controls.Add(Me.Label1)
        Me.NDockingLrcInfo.Controls.Add(Me.TextBy)
        Me.NDockingLrcInfo.Controls.Add(Me.TextAl)
        Me.NDockingLrcInfo.Controls.Add(Me.TextLyric)
        Me.NDockingLrcInfo.Controls.Add(Me.TextAr)
        Me.NDockingLrcInfo.Controls.Add(Me.TextTi)
        Me.NDockingLrcInfo.Name = "NDockingLrcInfo"
        Me.NDockingLrcInfo.Permissions.AllowHide = False
        Me.NDockingLrcInfo.Permissions.AllowMaximize = False
        Me.NDockingLrcInfo.TabIndex = 4
        Me.NDockingLrcInfo.Text = "Lrc信息"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(265, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "实时更改"
        '
        'CheckrChange
        '
        Me.CheckrChange.AutoSize = True
        Me.CheckrChange.ButtonProperties.BorderOffset = 2
        Me.CheckrChange.Location = New System.Drawing.Point(249, 68)
        Me.CheckrChange.Name = "CheckrChange"
        Me.CheckrChange.Size = New System.Drawing.Size(15, 14)
        Me.CheckrChange.TabIndex = 4
        '
        'NButtonEdited
        '
        Me.NButtonEdited.Location = New System.Drawing.Point(168, 64)
        Me.NButtonEdited.Name = "NButtonEdited"
        Me.NButtonEdited.Size = New System.Drawing.Size(75, 23)
        Me.NButtonEdited.TabIndex = 5
        Me.NButtonEdited.Text = "Change"
        Me.NButtonEdited.UseVisualStyleBackColor = False
        '
        'TextTimeLine
        '
        Me.TextTimeLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.TextTimeLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextTimeLine.Location = New System.Drawing.Point(66, 65)
        Me.TextTimeLine.Mask = "99:99.99"
        Me.TextTimeLine.Name = "TextTimeLine"
        Me.TextTimeLine.Size = New System.Drawing.Size(96, 21)
        Me.TextTimeLine.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(255, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "编者:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(255, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "专辑:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "歌词:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "时间线:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "艺术家:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "乐曲名:"
        '
        'TextBy
        '
        Me.TextBy.Location = New System.Drawing.Point(296, 40)
        Me.TextBy.Name = "TextBy"
        Me.TextBy.Size = New System.Drawing.Size(150, 19)
        Me.TextBy.TabIndex = 3
        '
        'TextAl
        '
        Me.TextAl.Location = New System.Drawing.Point(296, 12)
        Me.TextAl.Name = "TextAl"
        Me.TextAl.Size = New System.Drawing.Size(150, 19)
        Me.TextAl.TabIndex = 1
        '
        'TextLyric
        '
        Me.TextLyric.Location = New System.Drawing.Point(66, 92)
        Me.TextLyric.Name = "TextLyric"
        Me.TextLyric.Size = New System.Drawing.Size(380, 19)
        Me.TextLyric.TabIndex = 6
        '
        'TextAr
        '
        Me.TextAr.Location = New System.Drawing.Point(66, 40)
        Me.TextAr.Name = "TextAr"
        Me.TextAr.Size = New System.Drawing.Size(150, 19)
        Me.TextAr.TabIndex = 2
        '
        'TextTi
        '
        Me.TextTi.Location = New System.Drawing.Point(66, 12)
        Me.TextTi.Name = "TextTi"
        Me.TextTi.Size = New System.Drawing.Size(150, 19)
        Me.TextTi.TabIndex = 0
        '
        'OpenMedia
        '
        Me.OpenMedia.Filter = "常用音频(wav,mp3,wma,mid)|*.wav;*.mp3;*.wma;*.mid|常用视频(avi,wmv,mpeg,mpg)|*.avi;*.wmv;*.mpeg;*.mpg|所有媒体文件|*.*"
        '
        'SaveLrc
        '
        Me.SaveLrc.Filter = "lrc文件(*.Lrc)|*.lrc"
        '
        'TimerPlayer
        '
        Me.TimerPlayer.Enabled = True
        Me.TimerPlayer.Interval = 10
        '
        'TimerWatcher
        '
        Me.TimerWatcher.Interval = 10000
        '
        'TimerFormSeeker
        '
        Me.TimerFormSeeker.Interval = 500
        '
        'TimerAutoSave
        '
        Me.TimerAutoSave.Interval = 1000
        '
        'OpenLrcTemplet
        '
        Me.OpenLrcTemplet.Filter = "Lrc文件(*.lrc)|*.lrc"
        Me.OpenLrcTemplet.Title = "导入时间模板"
        '
        'TimerPlayNoMusic
        '
        Me.TimerPlayNoMusic.Interval = 10
        '
        'NDockingRecovery
        '
        Me.NDockingRecovery.Controls.Add(Me.NListRecovery)
        Me.NDockingRecovery.Name = "NDockingRecovery"
        Me.NDockingRecovery.Permissions.AllowAutoHide = False
        Me.NDockingRecovery.Permissions.AllowHide = False
        Me.NDockingRecovery.TabIndex = 4
        Me.NDockingRecovery.Text = "回收站"
        '
        'NListRecovery
        '
        Me.NListRecovery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NListRecovery.Location = New System.Drawing.Point(0, 0)
        Me.NListRecovery.Name = "NListRecovery"
        Me.NListRecovery.Size = New System.Drawing.Size(439, 244)
        Me.NListRecovery.TabIndex = 0
        '
        'TimerRepeat
        '
        Me.TimerRepeat.Interval = 400
        '
        'MenuReady
        '
        Me.MenuReady.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuImportCopy})
        Me.MenuReady.Name = "MenuReady"
        Me.MenuReady.Size = New System.Drawing.Size(119, 26)
        '
        'MenuImportCopy
        '
        Me.MenuImportCopy.Name = "MenuImportCopy"
        Me.MenuImportCopy.Size = New System.Drawing.Size(118, 22)
        Me.MenuImportCopy.Text = "导入复制"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 562)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 610)
        Me.MinimumSize = New System.Drawing.Size(500, 610)
        Me.Name = "MainForm"
        Me.ShowCaptionImage = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "uLrcEditor"
        CType(Me.NMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuNotify.ResumeLayout(False)
        CType(Me.NDocker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NDockingIO.ResumeLayout(False)
        Me.NDockingLyric.ResumeLayout(False)
        Me.cMenuTime.ResumeLayout(False)
        Me.NDockingSource.ResumeLayout(False)
        Me.SourceMenu.ResumeLayout(False)
        Me.NDockingReady.ResumeLayout(False)
        Me.NDockingMediaDep.ResumeLayout(False)
        CType(Me.MediaPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NDockingList.ResumeLayout(False)
        Me.NDockingMedia.ResumeLayout(False)
        Me.NDockingMedia.PerformLayout()
        Me.cMenuMedia.ResumeLayout(False)
        CType(Me.TrackProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NDockingLrcInfo.ResumeLayout(False)
        Me.NDockingLrcInfo.PerformLayout()
        Me.NDockingRecovery.ResumeLayout(False)
        Me.MenuReady.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
